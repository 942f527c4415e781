' Connects the M200 window to its meter over USB HID and runs the setup reads and writes between
' the form and the meter. OnDeviceChange closes any open handles, calls FindTheHid to find the
' device whose vendor and product IDs match the text boxes, and then accepts it only if the reply
' to "A" names the expected model. The Check...SetupData routines turn the form's boxes and lists
' into the shared per-channel and per-line arrays, and the BW... routines read or write those
' arrays one key at a time through GetParameterNew and SendParameterNew, reporting each step to
' BWSendMode. The click handlers check MyDeviceDetected and bLoadingAndSending, set the progress
' maximum and BWID, and start the worker, so at most one load or send runs at a time.
Imports System.Threading
Imports System.Runtime.InteropServices

Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-runs the device search on every device-change message and identifies the meter with "A".
    ''' The device counts as present only if the reply is an M200 of the model the form is laid
    ''' out for.
    ''' </summary>
    Friend Sub OnDeviceChange(ByVal m As System.Windows.Forms.Message)

        ' Handles and the notification registration from an earlier detection are released before
        ' searching again, so each search starts with no device handles open.
        If MyDeviceDetected Then
            CloseHandle(HIDHandle)
            CloseHandle(ReadHandle)
            CloseHandle(WriteHandle)
            MyDeviceManagement.StopReceivingDeviceNotifications(DeviceNotificationHandle)
        End If
        ' FindTheHid sets MyDeviceDetected and, on a match, leaves HIDHandle, ReadHandle and
        ' WriteHandle open for SendandReadNew.
        FindTheHid()
        ' t is a Byte and starts at 0; setting it to 3 on a good reply is what ends the While.
        Dim t As Byte
        If MyDeviceDetected Then
            CommandText = "A"
            ' At most three "A" commands are sent, 50 ms apart; the first reply starting with
            ' "M-T" ends the loop.
            While t <= 2

                StatusBarPanel1.Text = "Send: " + CommandText
                ' SendandReadNew leaves the reply in sLastString, which the prefix test and the
                ' text fields below read.
                SendandReadNew()
                If Mid(sLastString, 1, 3) = "M-T" Then
                    t = 3
                Else
                    t = t + 1
                    Thread.Sleep(50)
                End If
            End While
            StatusBarPanel1.Text = ""
            ' The test below uses bIsM200 and iMeterModelNumberTemp as they stand after this call,
            ' against the model number the form was built for.
            CheckPartNumberOnly()

            ' On a mismatch MyDeviceDetected is cleared, so every click handler that checks it
            ' does nothing until a matching meter is found.
            If bIsM200 AndAlso iMeterModelNumberTemp = iMeterModelNumber Then
                label_hello.Text = sLastString
                partnumber.BackColor = Color.FromArgb(231, 231, 255)
                ' iM300PartNumberIndex picks the part number text out of PARTNUMBERTEXTM200.
                partnumber.Text = PARTNUMBERTEXTM200(iM300PartNumberIndex)
                ' Mid is 1-based: the version is characters 14 to 21, the serial number 26 to 37.
                version.Text = Mid(sLastString, 14, 8)
                serialnumber.Text = Mid(sLastString, 26, 12)

                ' The form controls are loaded only for an accepted meter, after the identity
                ' fields are filled.
                LoadFormControls()
            Else
                partnumber.BackColor = Color.Red
                ' The handles opened by FindTheHid stay open here; only the flag says the device
                ' is not usable.
                MyDeviceDetected = False
                StatusBarPanel3.Text = "M200 Disconnected."
                version.Text = ""
                serialnumber.Text = ""
                partnumber.Text = "Different Model Transmitter is connected"
            End If
        Else
            ' With no device, the identity fields are blanked and the part number box goes back to
            ' its normal colour instead of red.
            partnumber.BackColor = Color.FromArgb(231, 231, 255)
            partnumber.Text = ""
            version.Text = ""
            serialnumber.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Walks the device paths of the HID class, opening each with no access rights just to read its
    ''' attributes, and stops at the first whose vendor and product IDs match. On a match it
    ''' registers for device notifications, reads the capabilities and opens a separate read handle
    ''' and write handle. It returns MyDeviceDetected; after an exception it falls through and
    ''' returns the default False.
    ''' </summary>
    Private Function FindTheHid() As Boolean
        Try
            Dim deviceFound As Boolean
            ' 128 slots, so the search below tries at most 128 device paths.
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
            ' A null descriptor with inheritable handles; the same structure goes to all three
            ' CreateFile calls.
            SecurityAttributes.lpSecurityDescriptor = 0
            SecurityAttributes.bInheritHandle = CInt(True)
            SecurityAttributes.nLength = Len(SecurityAttributes)

            ' The IDs to match come from the form, so changing the text boxes changes which device
            ' is accepted.
            Call GetVendorAndProductIDsFromTextBoxes(myVendorID, myProductID)

            HidD_GetHidGuid(hidGuid)

            GUIDString = hidGuid.ToString

            ' FindDeviceFromGuid fills DevicePathName with the paths of that class; when it finds
            ' none the loop is skipped and the status shows disconnected.
            deviceFound = MyDeviceManagement.FindDeviceFromGuid(hidGuid, DevicePathName)

            If deviceFound = True Then

                i = 0
                ' The loop runs until a match or until every slot has been tried; a path whose
                ' CreateFile fails is simply passed over.
                Do

                    ' Access 0 opens the device for attribute queries only.
                    HIDHandle = CreateFile(DevicePathName(i), 0, FILE_SHARE_READ Or FILE_SHARE_WRITE, SecurityAttributes, OPEN_EXISTING, 0, 0)

                    If HIDHandle <> INVALID_HANDLE_VALUE Then

                        ' HidD_GetAttributes needs the Size field of the structure set before the
                        ' call.
                        MyHID.DeviceAttributes.Size = Marshal.SizeOf(MyHID.DeviceAttributes)

                        Security = HidD_GetAttributes(HIDHandle, MyHID.DeviceAttributes)

                        If Security = True Then

                            ' Both IDs must match; a device with the right vendor but another
                            ' product is closed and the search goes on.
                            If MyHID.DeviceAttributes.VendorID = myVendorID And MyHID.DeviceAttributes.ProductID = myProductID Then
                                StatusBarPanel3.Text = "M200 Connected"
                                MyDeviceDetected = True
                                MyDevicePathName = DevicePathName(i)
                            Else
                                MyDeviceDetected = False
                                ' Closing each rejected handle keeps only the matched device's
                                ' HIDHandle open.
                                Security = CloseHandle(HIDHandle)
                            End If
                        Else
                            MyDeviceDetected = False
                            Security = CloseHandle(HIDHandle)
                        End If

                    End If
                    i = i + 1

                Loop Until MyDeviceDetected = True Or i = UBound(DevicePathName) + 1

            End If

            If MyDeviceDetected = True Then
                ' DeviceNotificationHandle, stored here, is what OnDeviceChange passes to
                ' StopReceivingDeviceNotifications before the next search.
                result = MyDeviceManagement.RegisterForDeviceNotifications _
                (MyDevicePathName, frmMy.Handle, hidGuid, DeviceNotificationHandle)

                ' Capabilities are read through the attribute handle before the read handle is
                ' opened; GetHIDUsage uses them below.
                MyHID.Capabilities = MyHID.GetDeviceCapabilities(HIDHandle)

                If result = True Then

                    HIDUsage = MyHID.GetHIDUsage(MyHID.Capabilities)

                    Call GetInputReportBufferSize()

                    ' The read handle is opened overlapped, so reads can wait with a timeout.
                    ReadHandle = CreateFile(MyDevicePathName, GENERIC_READ, FILE_SHARE_READ Or FILE_SHARE_WRITE, _
                      SecurityAttributes, OPEN_EXISTING, FILE_FLAG_OVERLAPPED, 0)

                    ' If the read handle cannot be opened, ExclusiveAccess is set and no write
                    ' handle is opened, while MyDeviceDetected stays True.
                    If ReadHandle = INVALID_HANDLE_VALUE Then

                        ExclusiveAccess = True
                    Else

                        ' The write handle has no overlapped flag, so writes complete before
                        ' CreateFile's caller goes on.
                        WriteHandle = CreateFile _
                          (MyDevicePathName, GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, _
                          SecurityAttributes, OPEN_EXISTING, 0, 0)

                        Call MyHID.FlushQueue(ReadHandle)

                    End If
                End If
            Else

                StatusBarPanel3.Text = "M200 Disconnected."
            End If

            ' The same flag that the click handlers test is the result returned.
            Return MyDeviceDetected

        Catch except As Exception
            HandleException(Me.Name, except)
        End Try
    End Function

    ''' <summary>
    ''' The same modal box as the C300 window's.
    ''' </summary>
    Public Shared Sub HandleException(ByVal moduleName As String, ByVal e As Exception)
        ' Shared, so it can be called without a form instance; the message box comes from the C300
        ' window's handler.
        C300.HandleException(moduleName, e)
    End Sub

    ''' <summary>
    ''' Reads both IDs as hexadecimal: with "&amp;h" prefixed, Val turns the text 1234 into 0x1234,
    ''' which is 4660.
    ''' </summary>
    Private Sub GetVendorAndProductIDsFromTextBoxes _
(ByRef myVendorID As Short, ByRef myProductID As Short)

        Try
            ' Val reads the hex text without throwing, so bad text gives a wrong ID.
            myVendorID = Val("&h" & txtVendorID.Text)
            myProductID = Val("&h" & txtProductID.Text)

        Catch except As Exception

            HandleException(Me.Name, except)

        End Try

    End Sub

    ''' <summary>
    ''' Asks the HID layer for the input buffer count of the open device; any exception goes to the
    ''' shared message box.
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
    ''' Converts a position in the M200 sensor list (pH, Cond2, Cond4, O2 HI, ORP, Auto) to the
    ''' sensor type code; the inverse of DisplayChannelSetup. Type 4 has no entry, so ORP is 5 and
    ''' Auto is 6. An unselected list (-1) counts as position 0.
    ''' </summary>
    Private Function GetSensorTypeFormChannelIndex(ByVal index As SByte) As Byte
        If index < 0 Then index = 0
        ' Positions 0 to 3 pass through unchanged, so 3 (O2 HI) stays 3, while 4 becomes 5 and 5
        ' becomes 6, skipping type 4.
        If index > 3 Then
            Return CByte(index + 1)
        Else
            Return CByte(index)
        End If
    End Function

    ''' <summary>
    ''' Fills the channel arrays from the form for BWSendChannelSetupData. Channel B is read only on
    ''' a two-channel meter.
    ''' </summary>
    Private Sub CheckChannelSetupData()
        ' These variables are reused as Catch targets below, so each Catch stores the caught
        ' exception in one of them.
        Dim e1 As System.Exception
        Dim e2 As System.Exception
        Dim e3 As System.Exception
        Dim e4 As System.Exception

        ' An unselected list gives type 0 here, but unlike CheckMeasurementSetupData the list
        ' itself is left unselected.
        iSensorType(0) = GetSensorTypeFormChannelIndex(chasensortype.SelectedIndex)

        If acellm.Text = "" Then acellm.Text = "0.1"
        Try
            dCellMultiplier(0) = Convert.ToDouble(acellm.Text)
        Catch e1
            dCellMultiplier(0) = 0.1
        End Try
        ' The box is rewritten from the stored value with four decimals, so an entry of "2" is
        ' shown as "2.0000", the value that is kept.
        acellm.Text = dCellMultiplier(0).ToString("f4")

        If atempm.Text = "" Then atempm.Text = "1.0"
        Try
            dCellTempMultipliter(0) = Convert.ToDouble(atempm.Text)
            ' The temperature multiplier must be positive.
            If dCellTempMultipliter(0) <= 0.0 Then
                ' A zero or negative value is thrown to the Catch below and replaced by 1.0, like
                ' unparsable text.
                Throw New System.Exception()
            End If
        Catch e4
            dCellTempMultipliter(0) = 1.0
        End Try
        atempm.Text = dCellTempMultipliter(0).ToString("f4")

        If acella.Text = "" Then acella.Text = "0.0"
        Try
            dCellAdder(0) = Convert.ToDouble(acella.Text)
        Catch e2
            dCellAdder(0) = 0.0
        End Try
        acella.Text = dCellAdder(0).ToString("f4")

        If atempa.Text = "" Then atempa.Text = "0.0"
        Try
            dCellTempAdder(0) = Convert.ToDouble(atempa.Text)
        Catch e3
            dCellTempAdder(0) = 0.0
        End Try
        atempa.Text = dCellTempAdder(0).ToString("f4")

        ' An unset temperature source becomes the first item, so the value stored is never -1.
        If atempsource.SelectedIndex < 0 Then
            atempsource.SelectedIndex = 0
        End If
        bManTempState(0) = atempsource.SelectedIndex

        ' A valid entry is kept as typed; only a failed conversion rewrites the box.
        Try
            dManTemp(0) = Convert.ToDouble(atemp.Text)
        Catch e3
            ' The default is written back with three decimals, as "25.000".
            dManTemp(0) = 25.0
            atemp.Text = dManTemp(0).ToString("f3")
        End Try

        ' On a one-channel meter the channel B arrays keep whatever values they held before.
        If b2ChannelM200 Then
            iSensorType(1) = GetSensorTypeFormChannelIndex(chbsensortype.SelectedIndex)

            If bcellm.Text = "" Then bcellm.Text = "0.1"
            Try
                dCellMultiplier(1) = Convert.ToDouble(bcellm.Text)
            Catch e1
                dCellMultiplier(1) = 0.1
            End Try
            bcellm.Text = dCellMultiplier(1).ToString("f4")

            If btempm.Text = "" Then btempm.Text = "1.0"
            Try
                dCellTempMultipliter(1) = Convert.ToDouble(btempm.Text)
                If dCellTempMultipliter(1) <= 0.0 Then
                    Throw New System.Exception()
                End If
            Catch e4
                dCellTempMultipliter(1) = 1.0
            End Try
            btempm.Text = dCellTempMultipliter(1).ToString("f4")

            If bcella.Text = "" Then bcella.Text = "0.0"
            Try
                dCellAdder(1) = Convert.ToDouble(bcella.Text)
            Catch e2
                dCellAdder(1) = 0.0
            End Try
            bcella.Text = dCellAdder(1).ToString("f4")

            If btempa.Text = "" Then btempa.Text = "0.0"
            Try
                dCellTempAdder(1) = Convert.ToDouble(btempa.Text)
            Catch e3
                dCellTempAdder(1) = 0.0
            End Try
            btempa.Text = dCellTempAdder(1).ToString("f4")

            If btempsource.SelectedIndex < 0 Then
                btempsource.SelectedIndex = 0
            End If
            bManTempState(1) = btempsource.SelectedIndex

            Try
                dManTemp(1) = Convert.ToDouble(btemp.Text)
            Catch e3
                dManTemp(1) = 25.0
                btemp.Text = dManTemp(1).ToString("f3")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Normalizes the pH inputs for channel A, and for channel B on a two-channel meter. Empty or
    ''' unparsable text takes the default and the box is rewritten from the stored value.
    ''' </summary>
    Private Sub CheckpHSetupData()
        Dim e1 As System.Exception
        Dim e2 As System.Exception
        Dim e4 As System.Exception

        ' Same empty-then-default pattern as the channel setup; the pH value is shown with three
        ' decimals, so "7" becomes "7.000".
        If chaip.Text = "" Then chaip.Text = "7.0"
        Try
            dIP(0) = Convert.ToDouble(chaip.Text)
        Catch e1
            dIP(0) = 7.0
        End Try
        chaip.Text = dIP(0).ToString("f3")

        If chastc.Text = "" Then chastc.Text = "0.0"
        Try
            dSTC(0) = Convert.ToDouble(chastc.Text)
        Catch e2
            dSTC(0) = 0.0
        End Try
        chastc.Text = dSTC(0).ToString("f3")

        ' The buffer, drift and manual-temperature lists each fall back to their first item, so
        ' the stored indexes are never -1.
        If chaphbuffer.SelectedIndex < 0 Then
            chaphbuffer.SelectedIndex = 0
        End If
        iPHBuffer(0) = chaphbuffer.SelectedIndex

        If chadrift.SelectedIndex < 0 Then
            chadrift.SelectedIndex = 0
        End If
        iPHDrift(0) = chadrift.SelectedIndex

        If chaphmt.SelectedIndex < 0 Then
            chaphmt.SelectedIndex = 0
        End If
        iPHManualTState(0) = chaphmt.SelectedIndex

        ' The manual temperature keeps two decimals; "-5" fails the positive check and becomes
        ' "25.00".
        If chapht.Text = "" Then chapht.Text = "25.0"
        Try
            dIPManualTemp(0) = Convert.ToDouble(chapht.Text)
            ' Manual temperature must be above zero.
            If dIPManualTemp(0) <= 0.0 Then
                Throw New System.Exception()
            End If
        Catch e4
            dIPManualTemp(0) = 25.0
        End Try
        chapht.Text = dIPManualTemp(0).ToString("f2")

        ' Channel B is read only on a two-channel meter; otherwise its arrays keep their earlier
        ' values.
        If b2ChannelM200 Then
            If chbip.Text = "" Then chbip.Text = "7.0"
            Try
                dIP(1) = Convert.ToDouble(chbip.Text)
            Catch e1
                dIP(1) = 7.0
            End Try
            chbip.Text = dIP(1).ToString("f3")

            If chbstc.Text = "" Then chbstc.Text = "0.0"
            Try
                dSTC(1) = Convert.ToDouble(chbstc.Text)
            Catch e2
                dSTC(1) = 0.0
            End Try
            chbstc.Text = dSTC(1).ToString("f3")

            If chbphbuffer.SelectedIndex < 0 Then
                chbphbuffer.SelectedIndex = 0
            End If
            iPHBuffer(1) = chbphbuffer.SelectedIndex

            If chbdrift.SelectedIndex < 0 Then
                chbdrift.SelectedIndex = 0
            End If
            iPHDrift(1) = chbdrift.SelectedIndex

            If chbphmt.SelectedIndex < 0 Then
                chbphmt.SelectedIndex = 0
            End If
            iPHManualTState(1) = chbphmt.SelectedIndex

            If chbpht.Text = "" Then chbpht.Text = "25.0"
            Try
                dIPManualTemp(1) = Convert.ToDouble(chbpht.Text)
                If dIPManualTemp(1) <= 0.0 Then
                    Throw New System.Exception()
                End If
            Catch e4
                dIPManualTemp(1) = 25.0
            End Try
            chbpht.Text = dIPManualTemp(1).ToString("f2")
        End If

    End Sub

    ''' <summary>
    ''' Replaces each unset selection (index -1) with a default and copies all selections into the
    ''' per-line arrays, indexed 0 to 3 for lines a to d. Modes come from the sensor list position,
    ''' as in the mode handlers; channel index 2 (MIX) gives 29 plus the mode index.
    ''' </summary>
    Private Sub CheckMeasurementSetupData()
        ' These hold the sensor list positions, not the type codes, because
        ' ConvertMeasurementaMode takes the position.
        Dim bListA As Byte
        Dim bListB As Byte

        If chasensortype.SelectedIndex < 0 Then chasensortype.SelectedIndex = 0
        ' The list has just been given a selection, so the index is at least 0 when it is
        ' converted.
        iSensorType(0) = GetSensorTypeFormChannelIndex(CSByte(chasensortype.SelectedIndex))
        ' A single-channel meter keeps channel B unselected, so the pH and DO pages ignore it.
        If b2ChannelM200 Then
            If chbsensortype.SelectedIndex < 0 Then chbsensortype.SelectedIndex = 0
            iSensorType(1) = GetSensorTypeFormChannelIndex(CSByte(chbsensortype.SelectedIndex))
        End If
        bListA = CByte(chasensortype.SelectedIndex)
        ' Math.Max turns an unselected channel B list into position 0, as CByte of -1 would throw.
        bListB = CByte(Math.Max(chbsensortype.SelectedIndex, 0))

        ' Lines a and b default to channel A (0), lines c and d to channel B (1).
        If achannel.SelectedIndex < 0 Then achannel.SelectedIndex = 0
        iMeasurementOnChannel(0) = achannel.SelectedIndex
        If bchannel.SelectedIndex < 0 Then bchannel.SelectedIndex = 0
        iMeasurementOnChannel(1) = bchannel.SelectedIndex
        If cchannel.SelectedIndex < 0 Then cchannel.SelectedIndex = 1
        iMeasurementOnChannel(2) = cchannel.SelectedIndex
        If dchannel.SelectedIndex < 0 Then dchannel.SelectedIndex = 1
        iMeasurementOnChannel(3) = dchannel.SelectedIndex

        'get measuremnt mode
        If amode.SelectedIndex < 0 Then amode.SelectedIndex = 0
        ' Line a has no MIX choice: any channel index other than 0 uses the channel B list.
        If achannel.SelectedIndex = 0 Then
            iModes(0) = ConvertMeasurementaMode(bListA, CByte(amode.SelectedIndex))
        Else
            iModes(0) = ConvertMeasurementaMode(bListB, CByte(amode.SelectedIndex))
        End If

        If bmode.SelectedIndex < 0 Then bmode.SelectedIndex = 0
        ' Lines b and d offer a third channel, MIX, whose mode is 29 plus the mode index: index 2
        ' gives 31, which is a+c in MIXMODES.
        If bchannel.SelectedIndex = 0 Then
            iModes(1) = ConvertMeasurementaMode(bListA, CByte(bmode.SelectedIndex))
        ElseIf bchannel.SelectedIndex = 1 Then
            iModes(1) = ConvertMeasurementaMode(bListB, CByte(bmode.SelectedIndex))
        Else
            iModes(1) = 29 + bmode.SelectedIndex
        End If

        If cmode.SelectedIndex < 0 Then cmode.SelectedIndex = 0
        ' Line c, like line a, offers only channel A or channel B.
        If cchannel.SelectedIndex = 0 Then
            iModes(2) = ConvertMeasurementaMode(bListA, CByte(cmode.SelectedIndex))
        Else
            iModes(2) = ConvertMeasurementaMode(bListB, CByte(cmode.SelectedIndex))
        End If

        If dmode.SelectedIndex < 0 Then dmode.SelectedIndex = 0
        If dchannel.SelectedIndex = 0 Then
            iModes(3) = ConvertMeasurementaMode(bListA, CByte(dmode.SelectedIndex))
        ElseIf dchannel.SelectedIndex = 1 Then
            iModes(3) = ConvertMeasurementaMode(bListB, CByte(dmode.SelectedIndex))
        Else
            iModes(3) = 29 + dmode.SelectedIndex
        End If

        ' Ranges are converted from iModes, so this must follow the mode steps.
        If arange.SelectedIndex < 0 Then arange.SelectedIndex = 0
        ' The range code depends on the mode just computed; mode 45 ("None") is listed by the
        ' range handlers as having no range.
        iRanges(0) = ConvertRangeForMeter(CByte(iModes(0)), arange)

        If brange.SelectedIndex < 0 Then brange.SelectedIndex = 0
        iRanges(1) = ConvertRangeForMeter(CByte(iModes(1)), brange)

        If crange.SelectedIndex < 0 Then crange.SelectedIndex = 0
        iRanges(2) = ConvertRangeForMeter(CByte(iModes(2)), crange)

        If drange.SelectedIndex < 0 Then drange.SelectedIndex = 0
        iRanges(3) = ConvertRangeForMeter(CByte(iModes(3)), drange)

        ' The compensation lists default to their first item.
        If acomp.SelectedIndex < 0 Then acomp.SelectedIndex = 0
        iCompMode(0) = acomp.SelectedIndex
        If bcomp.SelectedIndex < 0 Then bcomp.SelectedIndex = 0
        iCompMode(1) = bcomp.SelectedIndex
        If ccomp.SelectedIndex < 0 Then ccomp.SelectedIndex = 0
        iCompMode(2) = ccomp.SelectedIndex
        If dcomp.SelectedIndex < 0 Then dcomp.SelectedIndex = 0
        iCompMode(3) = dcomp.SelectedIndex
        ' The linear compensation value must be positive: "0" or text that does not parse both
        ' become 2.0, shown as "2.00".
        If alinear.Text = "" Then alinear.Text = "2.0"
        Try 'linear are double
            dCompLinearValue(0) = Convert.ToDouble(alinear.Text)
            If dCompLinearValue(0) <= 0 Then
                Throw New Exception
            End If
        Catch ex As Exception 'default value to 2.0
            dCompLinearValue(0) = 2.0
        End Try
        alinear.Text = dCompLinearValue(0).ToString("f2")
        If blinear.Text = "" Then blinear.Text = "2.0"
        Try
            dCompLinearValue(1) = Convert.ToDouble(blinear.Text)
            If dCompLinearValue(1) <= 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            dCompLinearValue(1) = 2.0
        End Try
        blinear.Text = dCompLinearValue(1).ToString("f2")
        If clinear.Text = "" Then clinear.Text = "2.0"
        Try
            dCompLinearValue(2) = Convert.ToDouble(clinear.Text)
            If dCompLinearValue(2) <= 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            dCompLinearValue(2) = 2.0
        End Try
        clinear.Text = dCompLinearValue(2).ToString("f2")
        If dlinear.Text = "" Then dlinear.Text = "2.0"
        Try
            dCompLinearValue(3) = Convert.ToDouble(dlinear.Text)
            If dCompLinearValue(3) <= 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            dCompLinearValue(3) = 2.0
        End Try
        dlinear.Text = dCompLinearValue(3).ToString("f2")

        ' Averaging defaults to item 4 on every line.
        If aaverage.SelectedIndex < 0 Then aaverage.SelectedIndex = 4
        iAvgMode(0) = aaverage.SelectedIndex
        If baverage.SelectedIndex < 0 Then baverage.SelectedIndex = 4
        iAvgMode(1) = baverage.SelectedIndex
        If caverage.SelectedIndex < 0 Then caverage.SelectedIndex = 4
        iAvgMode(2) = caverage.SelectedIndex
        If daverage.SelectedIndex < 0 Then daverage.SelectedIndex = 4
        iAvgMode(3) = daverage.SelectedIndex

        If line1resolution.SelectedIndex < 0 Then line1resolution.SelectedIndex = 2
        iDisplayResolution(0) = CByte(line1resolution.SelectedIndex)
        If line2resolution.SelectedIndex < 0 Then line2resolution.SelectedIndex = 1
        iDisplayResolution(1) = CByte(line2resolution.SelectedIndex)
        If line3resolution.SelectedIndex < 0 Then line3resolution.SelectedIndex = 2
        iDisplayResolution(2) = CByte(line3resolution.SelectedIndex)
        If line4resolution.SelectedIndex < 0 Then line4resolution.SelectedIndex = 1
        iDisplayResolution(3) = CByte(line4resolution.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Converts each line's channel and mode selection into the meter mode and range bytes aModeB
    ''' to dRangeB that BWSendMeasurementSetup sends. Expects CheckMeasurementSetupData to have run.
    ''' </summary>
    Public Sub GetMeasurementModeandRange()
        ' CByte throws on -1, so list A must be selected; CheckMeasurementSetupData ensures that
        ' when it runs first.
        Dim bListA As Byte = CByte(chasensortype.SelectedIndex)
        Dim bListB As Byte = CByte(Math.Max(chbsensortype.SelectedIndex, 0))

        If achannel.SelectedIndex = 0 Then
            aModeB = ConvertMeasurementaMode(bListA, CByte(amode.SelectedIndex))
        Else
            aModeB = ConvertMeasurementaMode(bListB, CByte(amode.SelectedIndex))
        End If
        ' Each range is converted from the mode byte just set, so the mode step must come first on
        ' every line.
        aRangeB = ConvertRangeForMeter(aModeB, arange)

        If bchannel.SelectedIndex = 0 Then
            bModeB = ConvertMeasurementaMode(bListA, CByte(bmode.SelectedIndex))
        ElseIf bchannel.SelectedIndex = 1 Then
            bModeB = ConvertMeasurementaMode(bListB, CByte(bmode.SelectedIndex))
        Else
            ' The MIX mode is stored as a Byte, so 29 plus an index from 0 to 3 gives 29 to 32.
            bModeB = CByte(29 + bmode.SelectedIndex)
        End If
        bRangeB = ConvertRangeForMeter(bModeB, brange)

        If cchannel.SelectedIndex = 0 Then
            cModeB = ConvertMeasurementaMode(bListA, CByte(cmode.SelectedIndex))
        Else
            cModeB = ConvertMeasurementaMode(bListB, CByte(cmode.SelectedIndex))
        End If
        cRangeB = ConvertRangeForMeter(cModeB, crange)

        If dchannel.SelectedIndex = 0 Then
            dModeb = ConvertMeasurementaMode(bListA, CByte(dmode.SelectedIndex))
        ElseIf dchannel.SelectedIndex = 1 Then
            dModeb = ConvertMeasurementaMode(bListB, CByte(dmode.SelectedIndex))
        Else
            dModeb = CByte(29 + dmode.SelectedIndex)
        End If
        dRangeB = ConvertRangeForMeter(dModeb, drange)
    End Sub

    '==========================================================================
    ' load a channel's setup info
    '==========================================================================
    ''' <summary>
    ''' Sends "A" first so DisplayChannelSetup can read the part number, version and serial from
    ''' sCommandResponse, then reads five values per channel: 5 steps, or 10 on a two-channel meter.
    ''' A failed read stores 0.
    ''' </summary>
    Private Sub BWLoadChannelSetup()

        ' z counts the "A" attempts first and then holds the return code of each GetParameterNew;
        ' n is the progress step count.
        Dim z As Byte
        Dim n As Byte
        n = 0

        CommandText = "A"
        z = 0
        Do While z <= 2
            SendandReadNew()
            ' Up to three attempts, 50 ms apart; if none answers, sCommandResponse keeps its
            ' previous value.
            If Mid(sLastString, 1, 3) = "M-T" Then
                sCommandResponse = sLastString
                Exit Do
            End If
            z = z + 1I
            System.Threading.Thread.Sleep(50)
        Loop

        ' Channel keys end in 00 for channel A and 01 for channel B: 02 sensor type, 06 cell
        ' multiplier, 07 cell adder, 08 temperature multiplier, 09 temperature adder.
        CommandText = "G0200"
        ' A return of 0 means the read worked, and the reply is then in sLastString.
        z = GetParameterNew()
        n = n + 1I
        ' Each read counts one step whether or not it worked, so the number of steps depends only
        ' on the channel count.
        BWSendMode.ReportProgress(n)
        If z = 0 Then
            Try
                ' The sensor type is the digit at position 7 and must be 0 to 6.
                iSensorType(0) = System.Convert.ToByte(Mid(sLastString, 7, 1))
                If iSensorType(0) < 0 Or iSensorType(0) > 6 Then
                    Throw New System.Exception
                End If
            Catch ex As Exception
                iSensorType(0) = 0
            End Try
        Else
            iSensorType(0) = 0
        End If

        CommandText = "G0600"
        z = GetParameterNew()
        n = n + 1I
        BWSendMode.ReportProgress(n)
        If z = 0 Then
            ' ConvertStringToDouble applies the factor of the unit letter that follows the value
            ' in the reply.
            dCellMultiplier(0) = ConvertStringToDouble(sLastString)
        Else
            dCellMultiplier(0) = 0
        End If

        CommandText = "G0700"
        z = GetParameterNew()
        n = n + 1I
        BWSendMode.ReportProgress(n)
        If z = 0 Then
            dCellAdder(0) = ConvertStringToDouble(sLastString)
        Else
            dCellAdder(0) = 0
        End If

        CommandText = "G0800"
        z = GetParameterNew()
        n = n + 1I
        BWSendMode.ReportProgress(n)
        If z = 0 Then
            dCellTempMultipliter(0) = ConvertStringToDouble(sLastString)
        Else
            dCellTempMultipliter(0) = 0
        End If

        CommandText = "G0900"
        z = GetParameterNew()
        n = n + 1I
        BWSendMode.ReportProgress(n)
        If z = 0 Then
            dCellTempAdder(0) = ConvertStringToDouble(sLastString)
        Else
            dCellTempAdder(0) = 0
        End If

        ' Channel B adds five more reads only on a two-channel meter.
        If b2ChannelM200 Then
            CommandText = "G0201"
            z = GetParameterNew()
            n = n + 1I
            BWSendMode.ReportProgress(n)
            If z = 0 Then
                Try
                    iSensorType(1) = System.Convert.ToByte(Mid(sLastString, 7, 1))
                    If iSensorType(1) < 0 Or iSensorType(1) > 6 Then
                        Throw New System.Exception
                    End If
                Catch ex As Exception
                    iSensorType(1) = 0
                End Try
            Else
                iSensorType(1) = 0
            End If

            CommandText = "G0601"
            z = GetParameterNew()
            n = n + 1I
            BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCellMultiplier(1) = ConvertStringToDouble(sLastString)
            Else
                dCellMultiplier(1) = 0
            End If

            CommandText = "G0701"
            z = GetParameterNew()
            n = n + 1I
            BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCellAdder(1) = ConvertStringToDouble(sLastString)
            Else
                dCellAdder(1) = 0
            End If

            CommandText = "G0801"
            z = GetParameterNew()
            n = n + 1I
            BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCellTempMultipliter(1) = ConvertStringToDouble(sLastString)
            Else
                dCellTempMultipliter(1) = 0
            End If

            CommandText = "G0901"
            z = GetParameterNew()
            n = n + 1I
            BWSendMode.ReportProgress(n)
            If z = 0 Then
                dCellTempAdder(1) = ConvertStringToDouble(sLastString)
            Else
                dCellTempAdder(1) = 0
            End If
        End If

    End Sub

#Region "send measurement setup for pH"
    ''' <summary>
    ''' Sends the six pH values of each channel whose sensor selection is pH (0): 6 steps, or 12
    ''' when both channels are pH, as phsend_Click sets the maximum.
    ''' </summary>
    Private Sub BWSendpHSetupData()
        Dim errorflag As Byte
        Dim x As Byte = 0
        DisMeasurementFlag = True
        ' A sensor selection of 0 means pH; a channel with any other selection sends nothing and
        ' adds no progress steps.
        If iChaSensorSelected = 0 Then
            ' The en-US culture makes the decimal separator a point whatever the PC's locale, so 7
            ' is sent as "S0F00=7.000".
            CommandText = "S0F00=" & dIP(0).ToString("f3", New Globalization.CultureInfo("en-US", False))
            ' Each set is paired with its get key and the reply prefix expected back, which
            ' SendParameterNew is given along with the command.
            GetCommandString = "G0F00"
            CorrectString = "G0F00="
            errorflag = SendParameterNew()
            ' x numbers the steps, so channel B continues from 6 when channel A was sent.
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S1000=" & dSTC(0).ToString("f3", New Globalization.CultureInfo("en-US", False))
            GetCommandString = "G1000"
            CorrectString = "G1000="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            ' Index values go out as plain integers, so buffer index 2 is sent as "S4200=2".
            CommandText = "S4200=" & iPHBuffer(0).ToString
            GetCommandString = "G4200"
            CorrectString = "G4200="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S7100=" & iPHDrift(0).ToString
            GetCommandString = "G7100"
            CorrectString = "G7100="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S4300=" & iPHManualTState(0).ToString
            GetCommandString = "G4300"
            CorrectString = "G4300="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S4400=" & dIPManualTemp(0).ToString("f3", New Globalization.CultureInfo("en-US", False))
            GetCommandString = "G4400"
            CorrectString = "G4400="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)
        End If

        ' Channel B keys end in 01 instead of 00.
        If iChbSensorSelected = 0 Then
            CommandText = "S0F01=" & dIP(1).ToString("f3", New Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0F01"
            CorrectString = "G0F01="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S1001=" & dSTC(1).ToString("f3", New Globalization.CultureInfo("en-US", False))
            GetCommandString = "G1001"
            CorrectString = "G1001="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S4201=" & iPHBuffer(1).ToString
            GetCommandString = "G4201"
            CorrectString = "G4201="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S7101=" & iPHDrift(1).ToString
            GetCommandString = "G7101"
            CorrectString = "G7101="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S4301=" & iPHManualTState(1).ToString
            GetCommandString = "G4301"
            CorrectString = "G4301="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)

            CommandText = "S4401=" & dIPManualTemp(1).ToString("f3", New Globalization.CultureInfo("en-US", False))
            GetCommandString = "G4401"
            CorrectString = "G4401="
            errorflag = SendParameterNew()
            x = x + 1 : BWSendMode.ReportProgress(x)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Reads the six pH values of each channel whose sensor selection is pH (0): 6 steps, or 12
    ''' when both channels are pH, as phget_Click sets the maximum. A failed read, an unparsable
    ''' reply or an out-of-range digit leaves 0 in that slot.
    ''' </summary>
    Private Sub BWLoadpHSetupData()

        Dim iRetCode As Byte    ' Returned values
        Dim iProgress As Byte   ' background w ProgressPercentage

        ' The step count starts at 0 and runs across both channels, so channel B reports 7 to 12
        ' when channel A is pH too.
        iProgress = 0

        If iChaSensorSelected = 0 Then
            ' IP (Interference Potential) used to correct for pH Interference.
            CommandText = "G0F00"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                ' A reply that ConvertStringToDouble cannot read throws here and leaves 0 in the
                ' slot.
                Try
                    dIP(0) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dIP(0) = 0
                End Try
            Else
                dIP(0) = 0
            End If
            ' STC (Slope Temperature Compensation) used to correct the pH Slope for temperature.
            CommandText = "G1000"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    dSTC(0) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dSTC(0) = 0
                End Try
            Else
                dSTC(0) = 0
            End If
            ' pH averaging, 0 to 8 at position 7.
            CommandText = "G4200"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    ' A reply of "G4200=5" gives 5; "G4200=9" is above 8 and leaves 0.
                    iPHBuffer(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHBuffer(0) < 0) Or (iPHBuffer(0) > 8) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHBuffer(0) = 0
                End Try
            Else
                iPHBuffer(0) = 0
            End If
            ' pH drift, 0 or 1.
            CommandText = "G7100"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    iPHDrift(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHDrift(0) < 0) Or (iPHDrift(0) > 1) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHDrift(0) = 0
                End Try
            Else
                iPHDrift(0) = 0
            End If
            ' pH manual temperature state, 0 or 1.
            CommandText = "G4300"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    iPHManualTState(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHManualTState(0) < 0) Or (iPHManualTState(0) > 1) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHManualTState(0) = 0
                End Try
            Else
                iPHManualTState(0) = 0
            End If
            ' pH manual temperature value
            CommandText = "G4400"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    dIPManualTemp(0) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dIPManualTemp(0) = 0
                End Try
            Else
                dIPManualTemp(0) = 0
            End If
        End If

        ' Channel B is read only when its sensor selection is pH, independent of channel A.
        If iChbSensorSelected = 0 Then
            CommandText = "G0F01"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    dIP(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dIP(1) = 0
                End Try
            Else
                dIP(1) = 0
            End If

            CommandText = "G1001"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    dSTC(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dSTC(1) = 0
                End Try
            Else
                dSTC(1) = 0
            End If

            CommandText = "G4201"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    iPHBuffer(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHBuffer(1) < 0) Or (iPHBuffer(1) > 8) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHBuffer(1) = 0
                End Try
            Else
                iPHBuffer(1) = 0
            End If

            CommandText = "G7101"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    iPHDrift(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHDrift(1) < 0) Or (iPHDrift(1) > 1) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHDrift(1) = 0
                End Try
            Else
                iPHDrift(1) = 0
            End If

            CommandText = "G4301"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    iPHManualTState(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                    If (iPHManualTState(1) < 0) Or (iPHManualTState(1) > 1) Then
                        Throw New Exception
                    End If
                Catch ex As Exception
                    iPHManualTState(1) = 0
                End Try
            Else
                iPHManualTState(1) = 0
            End If

            CommandText = "G4401"
            iRetCode = GetParameterNew()
            iProgress += 1
            BWSendMode.ReportProgress(iProgress)
            If iRetCode = 0 Then
                Try
                    dIPManualTemp(1) = ConvertStringToDouble(sLastString)
                Catch ex As Exception
                    dIPManualTemp(1) = 0
                End Try
            Else
                dIPManualTemp(1) = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads back what BWSendAnalogSetupData writes, in the same order: 16 steps for outputs 1 and
    ''' 2, then 16 to 18 more for outputs 3 and 4 on a two-channel meter (34 at most). Min, mid and
    ''' max come back as value plus unit letter: the letter of min sets the unit and the three
    ''' values are divided by its scale, as the setpoint load does. The type of outputs 1 and 2 is
    ''' not sent, so their mid key follows the type already held, as on send. A failed read stores 0.
    ''' </summary>
    Private Sub BWLoadAnalogSetup()
        ' p is passed ByRef to every helper, so all reads share one progress count.
        Dim p As Byte = 0
        Dim k As Integer
        Dim j As Integer

        DisMeasurementFlag = True
        ' k = 0 reads outputs 1 and 2, k = 2 outputs 3 and 4. Each key is read for both outputs of
        ' the pair before the next key, the order in which they are sent.
        For k = 0 To 2 Step 2
            ' A one-channel meter stops after the first pair: nine keys for two outputs, 16 reads
            ' in all, since each output of the first pair reads exactly one mid key.
            If k = 2 AndAlso b2ChannelM200 = False Then Exit For
            For j = k To k + 1
                ' The key is the base plus the output index: output 0 reads "G1A00" and output 3
                ' reads "G1A03". The signal value may be 0 to 4.
                iAoutSignal(j) = BWLoadAnalogDigit("G1A0" & j.ToString, 4, p)
            Next j
            For j = k To k + 1
                ' The error setting is a digit from 0 to 2.
                bAoutErr(j) = BWLoadAnalogDigit("G1D0" & j.ToString, 2, p)
            Next j
            ' Only outputs 3 and 4 have their type sent.
            If k = 2 Then
                For j = k To k + 1
                    bAoutType(j) = BWLoadAnalogDigit("G1B0" & j.ToString, 3, p)
                Next j
            End If
            For j = k To k + 1
                ' The range is a digit, 0 or 1.
                bAoutRange(j) = BWLoadAnalogDigit("G1C0" & j.ToString, 1, p)
            Next j
            For j = k To k + 1
                If BWLoadAnalogGet("G1E0" & j.ToString, p) Then
                    ' The unit code found in the min reply is kept in iAoutUnit and also scales
                    ' mid and max of the same output.
                    iAoutUnit(j) = BWCheckUnitForSPValue(sLastString)
                    dAoutMin(j) = ConvertStringToDouble(sLastString) / unitValue(iAoutUnit(j))
                Else
                    ' When the min read fails, iAoutUnit keeps its earlier value, and that unit is
                    ' the one used for mid and max.
                    dAoutMin(j) = 0
                End If
            Next j
            ' Type 1 uses the 1F key and type 2 the 21 key; outputs 1 and 2 use 21 for any type
            ' but 1, and outputs 3 and 4 of another type send no mid value.
            For j = k To k + 1
                ' For outputs 1 and 2 bAoutType is not read in this routine, so the value held
                ' from before decides the key.
                If bAoutType(j) = 1 Then
                    dAoutMid(j) = BWLoadAnalogValue("G1F0" & j.ToString, p) / unitValue(iAoutUnit(j))
                ElseIf k = 0 OrElse bAoutType(j) = 2 Then
                    dAoutMid(j) = BWLoadAnalogValue("G210" & j.ToString, p) / unitValue(iAoutUnit(j))
                End If
            Next j
            For j = k To k + 1
                ' Max is read for every output, whatever its type.
                dAoutMax(j) = BWLoadAnalogValue("G200" & j.ToString, p) / unitValue(iAoutUnit(j))
            Next j
            For j = k To k + 1
                ' The hold type is a digit, 0 or 1.
                bAoutHoldType(j) = BWLoadAnalogDigit("G230" & j.ToString, 1, p)
            Next j
            ' Fixed values are sent without a unit, so they are not scaled.
            For j = k To k + 1
                dAoutHoldOnFixedValue(j) = BWLoadAnalogValue("G240" & j.ToString, p)
            Next j
        Next k
    End Sub

    ''' <summary>
    ''' Sends one get of BWLoadAnalogSetup and counts one progress step; True when the reply
    ''' carries the key.
    ''' </summary>
    Private Function BWLoadAnalogGet(ByVal sKey As String, ByRef p As Byte) As Boolean
        CommandText = sKey
        ' True only when GetParameterNew returns 0; the step is counted either way, so a failed
        ' read still advances the progress bar.
        BWLoadAnalogGet = (GetParameterNew() = 0)
        p += CByte(1)
        BWSendMode.ReportProgress(CInt(p))
    End Function

    ''' <summary>
    ''' The digit at position 7 of the reply; 0 when the read fails, the character is no digit or
    ''' the digit is above bMax.
    ''' </summary>
    Private Function BWLoadAnalogDigit(ByVal sKey As String, ByVal bMax As Byte, ByRef p As Byte) As Byte
        BWLoadAnalogDigit = 0
        If BWLoadAnalogGet(sKey, p) Then
            Try
                ' After "G1A00=" the seventh character is the digit, so "G1A00=3" gives 3; with
                ' bMax 4 a reply digit of 5 gives 0.
                BWLoadAnalogDigit = Convert.ToByte(Mid(sLastString, 7, 1))
                If BWLoadAnalogDigit > bMax Then
                    Throw New Exception
                End If
            Catch ex As Exception
                BWLoadAnalogDigit = 0
            End Try
        End If
    End Function

    ''' <summary>
    ''' The value of the reply, scaled by its unit letter as ConvertStringToDouble does; 0 when the
    ''' read fails.
    ''' </summary>
    Private Function BWLoadAnalogValue(ByVal sKey As String, ByRef p As Byte) As Double
        BWLoadAnalogValue = 0
        If BWLoadAnalogGet(sKey, p) Then
            ' Any unit letter in the reply is applied here; callers that need the value in its own
            ' unit divide afterwards.
            BWLoadAnalogValue = ConvertStringToDouble(sLastString)
        End If
    End Function

    ''' <summary>
    ''' Reads the measurements DisplayMeterStatus shows: the reply to "D" goes to sCommandResponse,
    ''' as in BWGETDATA. One progress step.
    ''' </summary>
    Private Sub BWGetMeterStatus()
        CommandText = "D"
        ' The return code is not tested; sCommandResponse gets whatever SendandReadNew left in
        ' sLastString.
        SendandReadNew()
        sCommandResponse = sLastString
        BWSendMode.ReportProgress(1)
    End Sub

    Private Sub mget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mget.Click
        If Not MyDeviceDetected Then Exit Sub
        ' The flag blocks a second start while the worker runs; RunWorkerCompleted clears it.
        If bLoadingAndSending Then Exit Sub
        bLoadingAndSending = True
        ' The button turns green while the worker runs.
        mget.BackColor = Color.FromArgb(192, 255, 192)
        ClearMeasurementControl()
        ' Repaints the cleared group before the worker starts, so old values are not shown during
        ' the read.
        measurementgroup.Update()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' The get uses the same maximum as the send, 26 steps.
        NewProgressBar.Maximum = 26
        ' BWID tells the worker which routine to run: 1 for the measurement get, 0 for the send,
        ' 14 and 15 for the analog send and get.
        BWID = 1 'signal for Get
        ' Only the worker reads the meter from here on; this handler returns at once.
        BWSendMode.RunWorkerAsync()

        StatusBarPanel1.Text = "Get Measurement Setup"
    End Sub

    Private Sub msend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msend.Click
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        bLoadingAndSending = True
        msend.BackColor = Color.FromArgb(192, 255, 192)
        Update()
        ' This must run first: it replaces every unset selection with a default, and
        ' GetMeasurementModeandRange reads them.
        CheckMeasurementSetupData()
        ' The mode and range bytes are computed on the form's thread before the worker starts, so
        ' the worker only sends them.
        GetMeasurementModeandRange()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' BWSendMeasurementSetup reports 21 steps for one channel and 26 for two.
        NewProgressBar.Maximum = 26
        BWID = 0     'signal for Send
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Measurement Setup"
    End Sub

    Private Sub aoutsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aoutsend.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        bLoadingAndSending = True
        aoutsend.BackColor = Color.FromArgb(192, 255, 192)
        Me.Update()
        ' The analog inputs are checked and stored before the worker starts, so the worker sends
        ' values already fixed.
        CheckAnalogSetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' BWSendAnalogSetupData sends 16 settings, or 32 to 34 with outputs 3 and 4.
        If b2ChannelM200 Then
            NewProgressBar.Maximum = 34
        Else
            NewProgressBar.Maximum = 16
        End If
        BWID = 14
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Analog Setup"
    End Sub

    Private Sub aoutget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aoutget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        aoutget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ' The analog controls are cleared before the read so old values are not shown while it
        ' runs.
        ClearAnalogControl()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' BWLoadAnalogSetup reads 16 settings, or 32 to 34 with outputs 3 and 4.
        If b2ChannelM200 Then
            NewProgressBar.Maximum = 34
        Else
            NewProgressBar.Maximum = 16
        End If
        ' BWID 15 selects the analog get, which fills the arrays read by the analog page.
        BWID = 15
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Analog Setup"
    End Sub

End Class
