' Builds the plain-text setup and calibration reports for the M200 form and handles its service
' buttons. CreateSetupString fills two page strings, sMeterSetup and sMeterSetup_Page2, section by
' section. Each section first calls a Check...SetupData routine, then formats form-level arrays
' through Constants lookup tables. butPrint rebuilds these strings right before opening the print
' preview on PrintDocument1. CreateMeterCalString assembles a separate sensor and analog
' calibration summary in sMeterCal. The service buttons send one command each to SendParameterNew
' through the shared CommandText and CorrectString fields, and most handlers do nothing while
' BWSendMode is busy, no device is detected or bLoadingAndSending is set.
Imports System.Math
Imports Microsoft.Win32

Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the full setup report into two strings. Page 1 covers channel, pH, DO, measurement,
    ''' alarm/clean, display, hold and system settings. Page 2 covers analog outputs, setpoints and
    ''' relays. Both strings are reassigned from scratch at the top, so repeated calls never
    ''' accumulate old text. Each section calls its Check...SetupData routine before reading the
    ''' arrays it prints, so keep those calls ahead of the formatting lines they feed.
    ''' </summary>
    Private Sub CreateSetupString()
        ' Nine leading tabs push the part and serial number block toward the right of the page,
        ' and both pages open with the same block.
        sMeterSetup = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Part Number" & vbTab & vbTab & partnumber.Text & vbCrLf
        sMeterSetup = sMeterSetup & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Serial Number" & vbTab & vbTab & serialnumber.Text & vbCrLf
        sMeterSetup_Page2 = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Part Number" & vbTab & vbTab & partnumber.Text & vbCrLf
        sMeterSetup_Page2 = sMeterSetup_Page2 & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Serial Number" & vbTab & vbTab & serialnumber.Text & vbCrLf
        ' No line break follows the timestamp, so the page title, the time and the firmware
        ' version line below all end up on one printed line.
        sMeterSetup = sMeterSetup & "M200 Setup Page1" & vbTab & vbTab & Now.ToString
        sMeterSetup_Page2 = sMeterSetup_Page2 & "M200 Setup Page2" & vbTab & vbTab & Now.ToString

        sMeterSetup = sMeterSetup & vbTab & vbTab & vbTab & "Firmware Version" & vbTab & version.Text & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf
        sMeterSetup_Page2 = sMeterSetup_Page2 & vbTab & vbTab & vbTab & "Firmware Version" & vbTab & version.Text & vbCrLf
        sMeterSetup_Page2 = sMeterSetup_Page2 & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf

        ' Called before the channel rows are built, because the rows read iSensorConnected and the
        ' cell multiplier and adder arrays.
        CheckChannelSetupData()
        sMeterSetup = sMeterSetup & "Channel Setup" & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        ' iMax is reused as the last loop index for several sections and is reassigned before each
        ' one. Here a two-channel unit gives 1 (rows A and B) and a single-channel unit gives 0
        ' (row A only).
        Dim iMax As Byte
        If b2ChannelM200 Then iMax = 1 Else iMax = 0
        sMeterSetup = sMeterSetup & vbTab & "Sensor     " & vbTab & "M/S" & vbTab & vbTab & "A/Z" & vbTab & vbTab & "Temp M" & vbTab & vbTab & "Temp A" & vbCrLf
        Dim i As Byte
        For i = 0 To iMax
            ' Every text column comes from a Constants table indexed by a stored code, so a code
            ' outside a table's range throws. butPrint catches that and reports it in a message
            ' box.
            sMeterSetup = sMeterSetup & Constants.CHANNELNAME(i) & vbTab & constants.M200SENSORTYPE(iSensorConnected(i)) & vbTab & vbTab & FormatFloatDigits(dCellMultiplier(i)) & vbTab & vbTab & FormatFloatDigits(dCellAdder(i)) & vbTab & vbTab & FormatFloatDigits(dCellTempMultipliter(i)) & vbTab & vbTab & FormatFloatDigits(dCellTempAdder(i)) & vbCrLf
        Next
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf

        ' The pH section appears when either channel's iSensorType is 0, which is the code this
        ' section tests for.
        If iSensorType(0) = 0 OrElse iSensorType(1) = 0 Then
            sMeterSetup = sMeterSetup & vbCrLf & "pH Setup" & vbCrLf
            CheckpHSetupData()
            sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
            sMeterSetup = sMeterSetup & vbTab & "pH IP" & vbTab & "pH STC" & vbTab & vbTab & "pH Buffer" & vbTab & "pH Drift" & vbTab & vbTab & "Fix Cal Temp" & vbCrLf

            ' When both channels are type 0, the loop still stops at iMax, so a single-channel
            ' unit prints only channel A even though index 1 also reads 0.
            If iSensorType(0) = 0 AndAlso iSensorType(1) = 0 Then
                For i = 0 To iMax
                    sMeterSetup = sMeterSetup & Constants.CHANNELNAME(i) & vbTab & dIP(i).ToString("F3") & vbTab & dSTC(i).ToString("F3") & vbTab & vbTab & Constants.PHBUFFER(iPHBuffer(i)) & vbTab & vbTab & constants.AUTOORMANUAL_1(iPHDrift(i)) & vbTab & vbTab & constants.NOORYES(iPHManualTState(i)) & vbTab & dIPManualTemp(i).ToString("F2") & vbCrLf
                Next
            ElseIf iSensorType(0) = 0 AndAlso iSensorType(1) <> 0 Then
                ' Only channel A is pH here, so its row is written directly without the loop.
                sMeterSetup = sMeterSetup & constants.CHANNELNAME(0) & vbTab & dIP(0).ToString("F3") & vbTab & dSTC(0).ToString("F3") & vbTab & vbTab & Constants.PHBUFFER(iPHBuffer(0)) & vbTab & vbTab & constants.AUTOORMANUAL_1(iPHDrift(0)) & vbTab & vbTab & constants.NOORYES(iPHManualTState(0)) & vbTab & dIPManualTemp(0).ToString("F2") & vbCrLf
            ElseIf iSensorType(0) <> 0 AndAlso iSensorType(1) = 0 Then
                ' Only channel B is pH, so the row uses index 1 regardless of iMax.
                sMeterSetup = sMeterSetup & constants.CHANNELNAME(1) & vbTab & dIP(1).ToString("F3") & vbTab & dSTC(1).ToString("F3") & vbTab & vbTab & constants.PHBUFFER(iPHBuffer(1)) & vbTab & vbTab & constants.AUTOORMANUAL_1(iPHDrift(1)) & vbTab & vbTab & constants.NOORYES(iPHManualTState(1)) & vbTab & dIPManualTemp(1).ToString("F2") & vbCrLf
            End If
            sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        End If

        ' The DO section follows the same pattern as pH but keys on sensor type 3. Its check
        ' routine runs before the heading, whereas the pH check runs after its heading.
        If iSensorType(0) = 3 OrElse iSensorType(1) = 3 Then
            CheckDOSetupData()
            sMeterSetup = sMeterSetup & vbCrLf & "DO Setup" & vbCrLf
            sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
            sMeterSetup = sMeterSetup & vbTab & "Salinity" & vbTab & vbTab & "Humidity%" & vbTab & "Atm Pressure" & vbTab & vbTab & "Pro Pressure" & vbCrLf

            ' The both-channels case again loops to iMax, so on a single-channel unit only channel
            ' A is listed.
            If iSensorType(0) = 3 AndAlso iSensorType(1) = 3 Then
                For i = 0 To iMax
                    ' Salinity uses three decimals, humidity none, and both pressures two, each
                    ' followed by its unit name from PRESSUREUNIT.
                    sMeterSetup = sMeterSetup & Constants.CHANNELNAME(i) & vbTab & dSalinity(i).ToString("f3") & vbTab & vbTab & dHumidity(i).ToString("f0") & vbTab & vbTab & dAtmPressure(i).ToString("F2") & "  " & constants.PRESSUREUNIT(iAtmUnit(i)) & vbTab & vbTab & dProPressure(i).ToString("f2") & "  " & constants.PRESSUREUNIT(iProUnit(i)) & vbCrLf
                Next
            ElseIf iSensorType(0) = 3 AndAlso iSensorType(1) <> 3 Then
                sMeterSetup = sMeterSetup & constants.CHANNELNAME(0) & vbTab & dSalinity(0).ToString("f3") & vbTab & vbTab & dHumidity(0).ToString("f0") & vbTab & vbTab & dAtmPressure(0).ToString("F2") & "  " & constants.PRESSUREUNIT(iAtmUnit(0)) & vbTab & vbTab & dProPressure(0).ToString("f2") & "  " & constants.PRESSUREUNIT(iProUnit(0)) & vbCrLf
            ElseIf iSensorType(0) <> 3 AndAlso iSensorType(1) = 3 Then
                sMeterSetup = sMeterSetup & constants.CHANNELNAME(1) & vbTab & dSalinity(1).ToString("f3") & vbTab & vbTab & dHumidity(1).ToString("f0") & vbTab & vbTab & dAtmPressure(1).ToString("F2") & "  " & constants.PRESSUREUNIT(iAtmUnit(1)) & vbTab & vbTab & dProPressure(1).ToString("f2") & "  " & constants.PRESSUREUNIT(iProUnit(1)) & vbCrLf
            End If
            sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        End If

        CheckMeasurementSetupData()
        sMeterSetup = sMeterSetup & vbCrLf & "Measurement Setup" & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        sMeterSetup = sMeterSetup & vbTab & "CH" & vbTab & "Mode" & vbTab & vbTab & "Range" & vbTab & "Compensation" & vbTab & "Linear" & vbTab & vbTab & "Average" & vbTab & vbTab & "Resolution" & vbCrLf
        ' Four measurement rows are printed whatever the channel count, so iMax is fixed at 3
        ' here.
        iMax = 3
        For i = 0 To iMax

            ' The mode name passes through FormatThisString and the range text is appended to it
            ' with no tab in between. iMeasurementOnChannel(i) picks which channel name labels the
            ' row.
            sMeterSetup = sMeterSetup & Constants.FLOWMEASUREMENTNAME_Model1(i) & vbTab & Constants.CHANNELNAME(iMeasurementOnChannel(i)) & vbTab & FormatThisString(Constants.MEASUREMODE(iModes(i))) & Constants.MEASURERANGE(iRanges(i)) & vbTab & Constants.COMPENSATION(iCompMode(i)) & vbTab & dCompLinearValue(i).ToString("F3") & vbTab & vbTab & Constants.AVERAGING(iAvgMode(i)) & vbTab & vbTab & Constants.FLOWRESOLUTION(iDisplayResolution(i)) & vbCrLf

        Next
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf

        CheckAlarmCleanSetupData()
        sMeterSetup = sMeterSetup & vbCrLf & "Alarm/Clean Setup" & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf

        ' The alarm layout depends on whether any channel is pH (type 0). The pH layout adds a pH
        ' Rg Failure column, and the other layout uses extra tabs to line up its wider headings.
        If iSensorType(0) = 0 OrElse iSensorType(1) = 0 Then
            sMeterSetup = sMeterSetup & "Alarm Relay" & vbTab & "Power Failure" & vbTab & "Software Failure" & vbTab & "pH Rg Failure" & vbTab & "ChA Open" & vbTab & "ChB Open" & vbCrLf
            ' The last two columns come from iCellOpenFailure and iCellShortFailure even though
            ' their headings read ChA and ChB.
            sMeterSetup = sMeterSetup & Constants.RELAYNAME(iAlarmRelay) & vbTab & vbTab & Constants.NOORYES(iPowerFailure) & vbTab & vbTab & Constants.NOORYES(iSoftwareFailure) & vbTab & vbTab & Constants.NOORYES(iRgDiagFailure) & vbTab & vbTab & Constants.NOORYES(iCellOpenFailure) & vbTab & vbTab & Constants.NOORYES(iCellShortFailure) & vbCrLf
        Else
            sMeterSetup = sMeterSetup & "Alarm Relay" & vbTab & "Power Failure" & vbTab & vbTab & "Software Failure" & vbTab & vbTab & "ChA Disconnected" & vbTab & "ChB Disconnected" & vbCrLf
            sMeterSetup = sMeterSetup & Constants.RELAYNAME(iAlarmRelay) & vbTab & vbTab & Constants.NOORYES(iPowerFailure) & vbTab & vbTab & vbTab & Constants.NOORYES(iSoftwareFailure) & vbTab & vbTab & vbTab & Constants.NOORYES(iCellOpenFailure) & vbTab & vbTab & vbTab & Constants.NOORYES(iCellShortFailure) & vbCrLf
        End If

        sMeterSetup = sMeterSetup & "Clean Relay" & vbTab & "Clean Interval" & vbTab & "Clean Time" & vbCrLf
        ' The clean interval is shown with two decimals and the clean time as a whole number, for
        ' example 1.5 and 30 become "1.50" and "30".
        sMeterSetup = sMeterSetup & Constants.RELAYNAME(iCleanRelay) & vbTab & vbTab & dCleanInterval.ToString("f2") & vbTab & vbTab & dCleanTime.ToString("f0") & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf

        CheckDisplaySetupData()
        sMeterSetup = sMeterSetup & "Display Setup" & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        ' Each of the four display lines pairs its measurement selection with a second setting:
        ' the two names, the backlight and the error display.
        sMeterSetup = sMeterSetup & Constants.DISPLAYLINE(0) & vbTab & "On Measurement" & vbTab & vbTab & Constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(0)) & vbTab & vbTab & "Name 1" & vbTab & vbTab & sName & vbCrLf
        sMeterSetup = sMeterSetup & Constants.DISPLAYLINE(1) & vbTab & "On Measurement" & vbTab & vbTab & Constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(1)) & vbTab & vbTab & "Name 2" & vbTab & vbTab & sName_1 & vbCrLf
        sMeterSetup = sMeterSetup & Constants.DISPLAYLINE(2) & vbTab & "On Measurement" & vbTab & vbTab & Constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(2)) & vbTab & vbTab & "BackLight" & vbTab & constants.BACKLIGHT3(iBackLihgt) & vbCrLf
        sMeterSetup = sMeterSetup & Constants.DISPLAYLINE(3) & vbTab & "On Measurement" & vbTab & vbTab & Constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(3)) & vbTab & vbTab & "Error Display" & vbTab & Constants.OFFORON(iErrorDisplay) & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf

        CheckHoldSetupData()
        sMeterSetup = sMeterSetup & "Hold Setup" & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        sMeterSetup = sMeterSetup & "Hold Outputs" & vbTab & "USB Hold" & vbTab & "Digital Line 1" & vbTab & "Digital Line 2" & vbCrLf
        ' USB and digital line hold codes each have their own Constants tables, while the output
        ' hold flag uses the shared NOORYES table.
        sMeterSetup = sMeterSetup & Constants.NOORYES(iCalHold) & vbTab & vbTab & constants.USBHOLD(iUSB) & vbTab & vbTab & constants.DIGITALINEHOLD(iDigitalLine1) & vbTab & vbTab & constants.DIGITALINEHOLD(iDigitalLine2) & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf

        CheckSystemSetupData()
        sMeterSetup = sMeterSetup & "System Setup" & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        sMeterSetup = sMeterSetup & "Language" & vbTab & "Cal Unlock" & vbTab & "Lockout    " & vbTab & "Master Password" & vbTab & vbTab & "User Password" & vbCrLf
        ' Passwords are zero-padded to five digits, so a stored 42 prints as "00042".
        sMeterSetup = sMeterSetup & constants.LANGUAGE_1(iLanguage) & vbTab & vbTab & Constants.NOORYES(iCalMenuOffOn) & vbTab & vbTab & Constants.NOORYES(iLockoutStates) & vbTab & vbTab & iPassword.ToString("D5") & vbTab & vbTab & vbTab & iPassword_1.ToString("D5") & vbCrLf & vbCrLf
        sMeterSetup = sMeterSetup & "System Setup Configure Operator" & vbCrLf
        sMeterSetup = sMeterSetup & "Cal key" & vbTab & vbTab & "Quick Setup" & vbTab & "Configuration" & vbTab & "System" & vbTab & vbTab & "PID Setup" & vbTab & "Service" & vbCrLf
        ' Each menu-access flag is shown through OFFORON, one column per operator menu.
        sMeterSetup = sMeterSetup & Constants.OFFORON(bCalKey) & vbTab & vbTab & Constants.OFFORON(bQuickSetup) & vbTab & vbTab & Constants.OFFORON(bConfigMenu) & vbTab & vbTab & Constants.OFFORON(bSystemMenu) & vbTab & vbTab & Constants.OFFORON(bPIDMenu) & vbTab & vbTab & Constants.OFFORON(bServiceMenu) & vbCrLf
        sMeterSetup = sMeterSetup & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf

        ' Analog outputs: a two-channel unit has four (indices 0 to 3) and a single-channel unit
        ' has two (0 and 1).
        If b2ChannelM200 Then iMax = 3 Else iMax = 1

        ' From here on the text goes to sMeterSetup_Page2, so the analog, setpoint and relay
        ' sections print on the second page.
        CheckAnalogSetupData()
        sMeterSetup_Page2 = sMeterSetup_Page2 & "Analog Setup" & vbCrLf
        sMeterSetup_Page2 = sMeterSetup_Page2 & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        sMeterSetup_Page2 = sMeterSetup_Page2 & "     Sig    Alarm" & vbTab & "Type" & vbTab & "Range" & vbTab & "Min" & vbTab & "Mid" & vbTab & "Max" & vbTab & "Unit" & vbTab & "Decade" & vbTab & "Hold" & vbTab & vbTab & "Value" & vbCrLf

        For i = 0 To iMax
            ' The decade is stored zero-based and printed one-based, so a stored 0 appears as "1".
            ' The AOUTSIG label is indexed by the loop counter, while the other columns are
            ' indexed by stored codes.
            sMeterSetup_Page2 = sMeterSetup_Page2 & Constants.AOUTSIG(i) & "     " & Constants.AOUTMEASURE(iAoutSignal(i)) & "    " & Constants.AOUTALARM(bAoutErr(i)) & vbTab & Constants.AOUTTYPE(bAoutType(i)) & vbTab & Constants.AOUTRANGE(bAoutRange(i)) & vbTab & FormatFloatDigits(dAoutMin(i)) & vbTab & FormatFloatDigits(dAoutMid(i)) & vbTab & FormatFloatDigits(dAoutMax(i)) & vbTab & constants.AOUTUNIT(iAoutUnit(i)) & vbTab & (bAoutDecade(i) + 1).ToString("D1") & vbTab & Constants.AOUTHOLD(bAoutHoldType(i)) & vbTab & vbTab & dAoutHoldOnFixedValue(i).ToString("f2") & vbCrLf
        Next
        sMeterSetup_Page2 = sMeterSetup_Page2 & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf

        CheckSetpointSetupData()
        sMeterSetup_Page2 = sMeterSetup_Page2 & vbCrLf & "Setpoint Setup" & vbCrLf
        sMeterSetup_Page2 = sMeterSetup_Page2 & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf

        ' Setpoints: six rows (0 to 5) on a two-channel unit and four (0 to 3) on a single-channel
        ' unit, so the AOUTSIG table must have at least six labels.
        If b2ChannelM200 Then iMax = 5 Else iMax = 3
        sMeterSetup_Page2 = sMeterSetup_Page2 & vbTab & "Signal" & vbTab & "Type" & vbTab & "Relay" & vbTab & "Overange" & vbTab & "Value 1" & vbTab & vbTab & "Value 2" & vbTab & vbTab & "Unit" & vbCrLf

        For i = 0 To iMax
            ' Two setpoint values are printed for every row regardless of type, and the unit comes
            ' from the same AOUTUNIT table as the analog outputs.
            sMeterSetup_Page2 = sMeterSetup_Page2 & Constants.AOUTSIG(i) & vbTab & Constants.AOUTMEASURE(iSpSignal(i)) & vbTab & constants.SPTYPE_1(iSpType(i)) & vbTab & Constants.RELAYNAME(iSpRelay(i)) & vbTab & Constants.NOORYES(bSpIgnorOver(i)) & vbTab & vbTab & FormatFloatDigits(dSpValue(i)) & vbTab & vbTab & FormatFloatDigits(dSpValue_2(i)) & vbTab & vbTab & constants.AOUTUNIT(iSpUnit(i)) & vbCrLf
        Next
        sMeterSetup_Page2 = sMeterSetup_Page2 & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf

        CheckRelaySetupData()
        sMeterSetup_Page2 = sMeterSetup_Page2 & vbCrLf & "Relay Setup" & vbCrLf
        sMeterSetup_Page2 = sMeterSetup_Page2 & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf
        sMeterSetup_Page2 = sMeterSetup_Page2 & "" & vbTab & "Delay" & vbTab & "Hys%" & vbTab & "Hold" & vbTab & "State" & vbCrLf
        ' Exactly two relay rows are written whatever the channel count, reusing the first two
        ' AOUTSIG labels.
        For i = 0 To 1
            ' Delay and hysteresis are zero-padded to three digits, so a delay of 5 prints as
            ' "005".
            sMeterSetup_Page2 = sMeterSetup_Page2 & Constants.AOUTSIG(i) & vbTab & iRDelay(i).ToString("d3") & vbTab & iRHyster(i).ToString("d3") & vbTab & constants.RELAYHOLD(iRelayHold(i)) & vbTab & constants.RELAYSTATE(iRNormal(i)) & vbCrLf
        Next
        sMeterSetup_Page2 = sMeterSetup_Page2 & "--------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf

    End Sub

    ''' <summary>
    ''' Builds the calibration and sensor summary in sMeterCal from form text boxes and the slope
    ''' and adder strings. The two page strings are cleared here but are not filled by this routine.
    ''' </summary>
    Private Sub CreateMeterCalString()
        sMeterCal_page1 = ""
        sMeterCal_Page2 = ""
        sMeterCal = ""
        sMeterCal = "M200 Transmitter Analog Output Calibration and Sensor Information "
        sMeterCal = sMeterCal + vbTab + Now.ToString + vbCrLf
        sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf
        sMeterCal = sMeterCal + "Transmitter Part Number" + vbTab + vbTab + partnumber.Text + vbCrLf
        sMeterCal = sMeterCal + "Transmitter Serial Number" + vbTab + serialnumber.Text + vbCrLf
        sMeterCal = sMeterCal + "Transmitter Firmware Version" + vbTab + version.Text + vbCrLf
        sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf & vbCrLf

        ' Channel A always gets a section: either the no-sensor notice or its type, part and
        ' serial number from the form.
        If iSensorConnected(0) = 5 Then 'no sensor connected
            sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf
            sMeterCal = sMeterCal + "There is no sensor connected to the channel A" + vbCrLf
            sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf & vbCrLf
        Else
            sMeterCal = sMeterCal + "Channel A Sensor Information" + vbCrLf
            sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf
            sMeterCal = sMeterCal + "Channel A Sensor Type" + vbTab + vbTab + vbTab + aSensorType.Text + vbCrLf
            sMeterCal = sMeterCal + "Channel A Sensor Part Number" + vbTab + vbTab + aPartNumber.Text + vbCrLf
            sMeterCal = sMeterCal + "Channel A Sensor Serial Number" + vbTab + vbTab + aSerialNumber.Text + vbCrLf

            sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf & vbCrLf
        End If

        ' The no-sensor notice for channel B appears only on a two-channel unit whose channel B
        ' reports 5. A single-channel unit prints no channel B section.
        If Not b2ChannelM200 Then
        ElseIf iSensorConnected(1) = 5 Then 'no sensor connected 
            sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf
            sMeterCal = sMeterCal + "There is no sensor connected to the channel B" + vbCrLf
            sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf & vbCrLf
        Else
            sMeterCal = sMeterCal + "Channel B Sensor Information" + vbCrLf
            sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf
            sMeterCal = sMeterCal + "Channel B Sensor Type" + vbTab + vbTab + vbTab + bSensorType.Text + vbCrLf
            sMeterCal = sMeterCal + "Channel B Sensor Part Number" + vbTab + vbTab + bPartNumber.Text + vbCrLf
            sMeterCal = sMeterCal + "Channel B Sensor Serial Number" + vbTab + vbTab + bSerialNumber.Text + vbCrLf

            sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf & vbCrLf
        End If

        ' The slope and adder columns print the sA1Slope through sA4Offset strings exactly as
        ' stored, with no formatting applied.
        sMeterCal = sMeterCal + "Analog Output Calibration Data" + vbCrLf
        sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf
        sMeterCal = sMeterCal + vbTab + vbTab + vbTab + "Slope" + vbTab & vbTab + vbTab + "Adder" + vbCrLf
        sMeterCal = sMeterCal + "Analog Output 1" + vbTab & vbTab & sA1Slope + vbTab & vbTab & sA1Offset + vbCrLf
        sMeterCal = sMeterCal + "Analog Output 2" + vbTab & vbTab & sA2Slope + vbTab & vbTab & sA2Offset + vbCrLf
        ' Outputs 3 and 4 are listed only on a two-channel unit, matching the four-versus-two
        ' output count used in the setup report.
        If b2ChannelM200 Then
            sMeterCal = sMeterCal + "Analog Output 3" + vbTab & vbTab & sA3Slope + vbTab & vbTab & sA3Offset + vbCrLf
            sMeterCal = sMeterCal + "Analog Output 4" + vbTab & vbTab & sA4Slope + vbTab & vbTab & sA4Offset + vbCrLf
        End If
        sMeterCal = sMeterCal + "---------------------------------------------------------------------------------------------------------------------------" + vbCrLf
    End Sub

    ''' <summary>
    ''' Writes the part number typed on the form to the transmitter.
    ''' </summary>
    Private Sub sendpartnumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendpartnumber.Click
        ' Skips the send when no device is connected or a load or send is already running, so no
        ' second command overlaps an ongoing transfer.
        If Not MyDeviceDetected OrElse bLoadingAndSending Then Exit Sub

        ' The command and expected reply are handed to SendParameterNew through shared fields
        ' rather than arguments, so both must be set before the call. The text box content is
        ' appended unchanged.
        CommandText = "Y04=" + partnumber.Text
        CorrectString = "OK"
        SendParameterNew()
    End Sub

    Private Sub sendserialnumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendserialnumber.Click
        If Not MyDeviceDetected OrElse bLoadingAndSending Then Exit Sub

        ' Same pattern as the part number, with the Y02 prefix carrying the serial number.
        CommandText = "Y02=" + serialnumber.Text
        CorrectString = "OK"
        SendParameterNew()
    End Sub

    Private Sub exitbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbutton.Click
        ' CancelAsync only requests cancellation of the background send, so the form closes
        ' without waiting for the worker to stop.
        If BWSendMode.IsBusy Then BWSendMode.CancelAsync()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The empty branches act as silent guards: nothing happens while a background send runs, when
    ''' no device is present, or during a load. Only after those checks is the confirmation box
    ''' shown.
    ''' </summary>
    Private Sub metercalreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles metercalreset.Click
        If BWSendMode.IsBusy Then
        ElseIf Not MyDeviceDetected OrElse bLoadingAndSending Then
        ElseIf MessageBox.Show("Do you want to reset the transmitter calibration?", "Reset Meter Calibration", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            ' Sent only after the user confirms with OK; Cancel leaves the transmitter untouched.
            CommandText = "R*C"
            CorrectString = "OK"
            SendParameterNew()
        End If
    End Sub

    ''' <summary>
    ''' Same guard-and-confirm sequence as the meter calibration reset, but the R*A command targets
    ''' the analog output calibration.
    ''' </summary>
    Private Sub aoutcalreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aoutcalreset.Click
        If BWSendMode.IsBusy Then
        ElseIf Not MyDeviceDetected OrElse bLoadingAndSending Then
        ElseIf MessageBox.Show("Do you want to reset the analog calibration?", "Reset Analog Calibration", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            CommandText = "R*A"
            CorrectString = "OK"
            SendParameterNew()
        End If
    End Sub

    ''' <summary>
    ''' The about box opens only when neither a background send nor a load is in progress. Otherwise
    ''' the click is ignored.
    ''' </summary>
    Private Sub about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles about.Click
        If BWSendMode.IsBusy Then
        ElseIf bLoadingAndSending Then
        Else
            Dim dialog As New about
            ' ShowDialog is modal, so the main form waits until the about box is closed.
            dialog.ShowDialog()
        End If
    End Sub

    Private Sub butPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPrint.Click
        ' A busy background send makes the click a silent no-op, while an active upload shows a
        ' wait message instead.
        If BWSendMode.IsBusy Then
            Exit Sub
        ElseIf bLoadingAndSending Then
            MsgBox("Upload in progress. Please wait.")
            Exit Sub
        Else
            Try
                ' The report strings are rebuilt just before the preview opens, so the printout
                ' reflects the arrays as they stand at this moment.
                CreateSetupString()
                PPreviewDialog1.Document = PrintDocument1
                PPreviewDialog1.ShowDialog()
            Catch ex As Exception
                ' Any exception from building the strings or showing the preview, such as an
                ' out-of-range lookup code, ends up here and is shown with its message.
                MsgBox("The printing operation failed" + vbCrLf + ex.Message)
            End Try
        End If
    End Sub

End Class
