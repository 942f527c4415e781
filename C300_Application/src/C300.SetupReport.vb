' Builds the two text pages of a meter setup report from configuration values the form holds in
' fields. Page 1 is written into sMeterSetup and page 2 into sMeterSetup_Page2. CreateSetupString
' picks one of two layouts from constants.iMeterModelNumber: models 4 and 5 get the flow layout,
' and every other number takes the second layout. Both layouts then share the hold, system,
' analog, setpoint, relay and PID sections. Before each section a Check...SetupData routine is
' called; then the rows are built by indexing the lookup tables in constants with stored setting
' codes and formatting numbers through FormatFloatDigits or fixed .NET format strings.
Imports System.IO.Ports
Imports System.Net.NetworkInformation


Partial Public Class C300
    Inherits System.Windows.Forms.Form


#Region "Create Setup String"


    ''' <summary>
    ''' Both report strings are rebuilt from scratch on each call: the first write in each branch
    ''' assigns rather than appends, so calling this twice does not duplicate text. Page 1 collects
    ''' channel, measurement, alarm, display, hold and system sections; page 2 collects analog
    ''' output, setpoint, relay and PID sections. Every lookup such as constants.NOORYES(x) uses a
    ''' stored setting as an index, so a code outside a table's range raises an exception and leaves
    ''' the strings only partly built.
    ''' </summary>
    Private Sub CreateSetupString()

        ' i and j walk table rows and k holds the last row index for the current section. k is
        ' reassigned before each loop, so a loop's bound is the nearest k assignment above it.
        ' Byte is enough because the largest bound used is 7.
        Dim i, j, k As Byte

        ' Models 4 and 5 take the flow layout, whose titles below call 5 "Model2" and 4 "Model1".
        ' All other model numbers take the Else branch.
        If constants.iMeterModelNumber = 5 Or constants.iMeterModelNumber = 4 Then
            ' Eight leading tabs push the part and serial numbers to the right of the page. Page 2
            ' repeats the same header so each page identifies the meter on its own.
            sMeterSetup = vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "Part Number" + vbTab + flowPartNumber.Text + vbNewLine
            sMeterSetup = sMeterSetup + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "Serial Number" + vbTab + flowSerialNumber.Text + vbNewLine

            sMeterSetup_Page2 = vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "Part Number" + vbTab + flowPartNumber.Text + vbNewLine
            sMeterSetup_Page2 = sMeterSetup_Page2 + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "Serial Number" + vbTab + flowSerialNumber.Text + vbNewLine

            If constants.iMeterModelNumber = 5 Then
                ' The title line ends without a newline. The firmware version is appended to the
                ' same line below, after the timestamp from Now(), which follows the current
                ' culture's date and time format.
                sMeterSetup = sMeterSetup + "M300 Model2 Flow  Setup Page1 " + vbTab + vbTab + Now().ToString()
                sMeterSetup_Page2 = sMeterSetup_Page2 + "M300 Model2 Flow  Setup Page2 " + vbTab + vbTab + Now().ToString()
            Else
                sMeterSetup = sMeterSetup + "M300 Model1 Flow  Setup Page1 " + vbTab + vbTab + Now().ToString()
                sMeterSetup_Page2 = sMeterSetup_Page2 + "M300 Model1 Flow  Setup Page2 " + vbTab + vbTab + Now().ToString()
            End If

            ' Closes the shared title line, so title, timestamp and firmware version print as one
            ' line on each page.
            sMeterSetup = sMeterSetup + vbTab + "Firmware Version  " + flowVersion.Text + vbNewLine
            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

            sMeterSetup_Page2 = sMeterSetup_Page2 + vbTab + "Firmware Version  " + flowVersion.Text + vbNewLine
            sMeterSetup_Page2 = sMeterSetup_Page2 + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

            ' Both checks run before the flow channel rows read the channel arrays. If they update
            ' those arrays, moving them after the loops would print the previous values.
            Call CheckFlowChannelSetupData()
            Call CheckFlowKF()

            sMeterSetup = sMeterSetup + "Flow Channel Setup" + vbNewLine
            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            ' k is the last channel index: model 5 prints four channel rows (0 to 3) and model 4
            ' prints one (0). Both loops below use this bound.
            If constants.iMeterModelNumber = 5 Then
                k = 3
            Else
                k = 0
            End If
            sMeterSetup = sMeterSetup + vbTab + "Sensor Type" + vbTab + "Mulitiplier" + vbTab + "Adder" + vbTab + vbTab + "Ext Reset On" + vbTab + "PIPE ID" + vbTab + "Unit" + vbNewLine
            For i = 0 To k
                ' One row per channel. The same bExtReset value picks both the No/Yes text and the
                ' DI1/DI2 text. The pipe column prints dPipeIDUnit with four decimals, so 2.5
                ' becomes "2.5000". The unit label comes from converting dPipeID with CInt, which
                ' rounds to the nearest integer (halves to even) before indexing IDUNIT.
                sMeterSetup = sMeterSetup + constants.CHANNELNAME(i) + vbTab + constants.FLOWSENSORTYPE(iSensorType(i)) + vbTab + vbTab + FormatFloatDigits(dCellMultiplier(i)) + vbTab + vbTab + FormatFloatDigits(dCellAdder(i)) + vbTab + vbTab + constants.NOORYES(bExtReset(i)) + vbTab + constants.DI1ORDI2(bExtReset(i)) + vbTab + dPipeIDUnit(i).ToString("f4") + vbTab + constants.IDUNIT(CInt(dPipeID(i))) + vbNewLine
            Next
            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

            ' Each row holds the Type2M value plus six K/F pairs, all passed through
            ' FormatFloatDigits. It reuses the channel count k set above.
            sMeterSetup = sMeterSetup + vbTab + "Type2M" + vbTab + "K1" + vbTab + "F1" + vbTab + "K2" + vbTab + "F2" + vbTab + "K3" + vbTab + "F3" + vbTab + "K4" + vbTab + "F4" + vbTab + "K5" + vbTab + "F5" + vbTab + "K6" + vbTab + "F6" + vbNewLine
            For i = 0 To k
                sMeterSetup = sMeterSetup + constants.CHANNELNAME(i) + vbTab + FormatFloatDigits(dFlowType2M(i)) + vbTab + FormatFloatDigits(dFlowK1(i)) + vbTab + FormatFloatDigits(dFlowF1(i)) + vbTab + FormatFloatDigits(dFlowK2(i)) + vbTab + FormatFloatDigits(dFlowF2(i)) + vbTab + FormatFloatDigits(dFlowK3(i)) _
                    + vbTab + FormatFloatDigits(dFlowF3(i)) + vbTab + FormatFloatDigits(dFlowK4(i)) + vbTab + FormatFloatDigits(dFlowF4(i)) + vbTab + FormatFloatDigits(dFlowK5(i)) + vbTab + FormatFloatDigits(dFlowF5(i)) + vbTab + FormatFloatDigits(dFlowK6(i)) + vbTab + FormatFloatDigits(dFlowF6(i)) + vbNewLine
            Next
            ' A trailing blank line separates sections. Section closers without one are followed
            ' by a header that starts with its own vbNewLine, as at the alarm section.
            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine

            ' Runs before the measurement rows read iModes, iRanges, iAvgMode and
            ' iDisplayResolution.
            Call CheckFlowMeasurementSetupData()

            sMeterSetup = sMeterSetup + "Flow Measurement Setup" + vbNewLine
            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            sMeterSetup = sMeterSetup + vbTab + "Mode" + vbTab + "Range" + vbTab + "Average" + vbTab + vbTab + "Resolution" + vbNewLine
            ' Model 5 has eight measurement slots, printed in order 0 to 7 with
            ' FLOWMEASUREMENTNAME labels.
            If constants.iMeterModelNumber = 5 Then
                k = 7

                For i = 0 To k
                    sMeterSetup = sMeterSetup + constants.FLOWMEASUREMENTNAME(i) + vbTab + constants.FLOWMODE(iModes(i)) + vbTab + constants.FLOWRANGE(iRanges(i)) + vbTab + constants.AVERAGING(iAvgMode(i)) + vbTab + vbTab + constants.FLOWRESOLUTION(iDisplayResolution(i)) + vbNewLine
                Next
            Else
                ' Model 4 prints only the odd slots 1, 3, 5 and 7 of the same setting arrays,
                ' giving four rows. Their labels come from FLOWMEASUREMENTNAME_1 at those same odd
                ' indexes, and the even slots are not shown.
                k = 7

                For j = 1 To k Step 2
                    sMeterSetup = sMeterSetup + constants.FLOWMEASUREMENTNAME_1(j) + vbTab + constants.FLOWMODE(iModes(j)) + vbTab + constants.FLOWRANGE(iRanges(j)) + vbTab + constants.AVERAGING(iAvgMode(j)) + vbTab + vbTab + constants.FLOWRESOLUTION(iDisplayResolution(j)) + vbNewLine
                Next
            End If

            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            Call CheckAlarmCleanSetupData()
            sMeterSetup = sMeterSetup + vbNewLine + "Alarm Setup" + vbNewLine
            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            sMeterSetup = sMeterSetup + "Alarm Relay" + vbTab + "Power Failure" + vbTab + "Software Failure" + vbNewLine
            ' A single alarm row: the relay name from RELAYNAME and both failure switches as
            ' No/Yes text via NOORYES. The flow layout has no clean relay row, unlike the other
            ' layout.
            sMeterSetup = sMeterSetup + constants.RELAYNAME(iAlarmRelay) + vbTab + vbTab + constants.NOORYES(iPowerFailure) + vbTab + vbTab + constants.NOORYES(iSoftwareFailure) + vbNewLine
            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine
            Call CheckFlowDisplaySetupData()
            sMeterSetup = sMeterSetup + "Display Setup" + vbNewLine
            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            ' Model 5 lists eight display lines and four names; model 4 lists four lines and two
            ' names. Each line shows its assigned measurement through iDisplayOnMeasurement,
            ' resolved against a label table that differs per model.
            If constants.iMeterModelNumber = 5 Then
                k = 7
                For i = 0 To k
                    sMeterSetup = sMeterSetup + constants.FLOW2MEASUREMENTDISPLAY(i) + vbTab + "On Measurement" + vbTab + vbTab + constants.FLOWMEASUREMENTNAME_2(iDisplayOnMeasurement(i)) + vbNewLine
                Next

                ' The four names print in pairs, two per row.
                sMeterSetup = sMeterSetup + "Name 1" + vbTab + sName + vbTab + vbTab + vbTab + "Name 2" + vbTab + sName_1 + vbNewLine
                sMeterSetup = sMeterSetup + "Name 3" + vbTab + sName_2 + vbTab + vbTab + vbTab + "Name 4" + vbTab + sName_3 + vbNewLine
            Else
                k = 3
                For j = 0 To k
                    sMeterSetup = sMeterSetup + constants.FLOW1MEASUREMENTDISPLAY(j) + vbTab + "On Measurement" + vbTab + vbTab + constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(j)) + vbNewLine
                Next

                sMeterSetup = sMeterSetup + "Name 1" + vbTab + sName + vbTab + vbTab + "Name 2" + vbTab + sName_1 + vbNewLine
            End If

            ' Backlight and error display settings close the display section for both flow models.
            sMeterSetup = sMeterSetup + "BackLigh" + vbTab + constants.BACKLIGHT3(iBackLihgt) + vbTab + vbTab + "Error Display" + vbTab + constants.OFFORON(iErrorDisplay) + vbNewLine

            sMeterSetup = sMeterSetup + "-------------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine
        Else
            ' The second layout uses nine tabs and a double tab before each value. It reads its
            ' own part, serial and version controls instead of the flow ones.
            sMeterSetup = vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "Part Number" + vbTab + vbTab + partnumber.Text + vbNewLine
            sMeterSetup = sMeterSetup + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "Serial Number" + vbTab + vbTab + serialnumber.Text + vbNewLine

            sMeterSetup_Page2 = vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "Part Number" + vbTab + vbTab + partnumber.Text + vbNewLine
            sMeterSetup_Page2 = sMeterSetup_Page2 + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "Serial Number" + vbTab + vbTab + serialnumber.Text + vbNewLine

            ' Sets the title by model number; numbers paired in one Case share a title (0/6, 1/7,
            ' 2/8, 3/9). A number matched by no Case gets no title, and the firmware text then
            ' follows the serial number line directly.
            Select Case constants.iMeterModelNumber
                Case 0, 6
                    sMeterSetup = sMeterSetup + "M300 Model1 Cond Setup Page1" + vbTab + vbTab + Now().ToString()
                    sMeterSetup_Page2 = sMeterSetup_Page2 + "M300 Model1 Cond Setup Page2" + vbTab + vbTab + Now().ToString()
                Case 1, 7
                    sMeterSetup = sMeterSetup + "M300 Model2 Cond Setup Page1" + vbTab + vbTab + Now().ToString()
                    sMeterSetup_Page2 = sMeterSetup_Page2 + "M300 Model2 Cond Setup Page2" + vbTab + vbTab + Now().ToString()
                Case 2, 8
                    sMeterSetup = sMeterSetup + "M300 Model3 Setup Page1" + vbTab + vbTab + Now().ToString()
                    sMeterSetup_Page2 = sMeterSetup_Page2 + "M300 Model3 Setup Page2" + vbTab + vbTab + Now().ToString()
                Case 3, 9
                    sMeterSetup = sMeterSetup + "M300 Model1 pH Setup Page1" + vbTab + vbTab + Now().ToString()
                    sMeterSetup_Page2 = sMeterSetup_Page2 + "M300 Model1 pH Meter Setup Page2" + vbTab + vbTab + Now().ToString()
                Case 12
                    sMeterSetup = sMeterSetup + "M300 Model1 DO  Setup Page1" + vbTab + vbTab + Now().ToString()
                    sMeterSetup_Page2 = sMeterSetup_Page2 + "M300 Model1 DO Setup Page2" + vbTab + vbTab + Now().ToString()
                Case 14
                    sMeterSetup = sMeterSetup + "M300ISM Model Setup Page1" + vbTab + vbTab + Now().ToString()
                    sMeterSetup_Page2 = sMeterSetup_Page2 + "M300ISM Model1 Setup Page2" + vbTab + vbTab + Now().ToString()
                Case 15
                    sMeterSetup = sMeterSetup + "M300ISM Model2 Setup Page1" + vbTab + vbTab + Now().ToString()
                    sMeterSetup_Page2 = sMeterSetup_Page2 + "M300ISM Model2 Setup Page2" + vbTab + vbTab + Now().ToString()
            End Select

            ' Appended to the title line, so title, timestamp and firmware version share one line.
            sMeterSetup = sMeterSetup + vbTab + vbTab + "Firmware Version" + vbTab + version.Text + vbNewLine
            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine
            sMeterSetup_Page2 = sMeterSetup_Page2 + vbTab + vbTab + "Firmware Version" + vbTab + version.Text + vbNewLine
            sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine

            ' Runs before the channel rows read the sensor, calibration and temperature arrays.
            Call CheckChannelSetupData()
            sMeterSetup = sMeterSetup + "Channel Setup" + vbNewLine
            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            ' Models 1, 2, 7, 8 and 15 have two channels (k = 1, rows 0 and 1); all others have
            ' one. The pH and DO loops below reuse this k, so they show the same number of
            ' channels.
            If constants.iMeterModelNumber = 1 Or constants.iMeterModelNumber = 2 Or constants.iMeterModelNumber = 7 Or constants.iMeterModelNumber = 8 Or constants.iMeterModelNumber = 15 Then
                k = 1
            Else
                k = 0
            End If
            sMeterSetup = sMeterSetup + vbTab + "Sensor     " + vbTab + "M/S" + vbTab + "A/Z" + vbTab + vbTab + "Temp M" + vbTab + "Temp A" + vbTab + vbTab + "Temp Source" + vbTab + "Temp Value" + vbNewLine
            ' ISM models 14 and 15 take the sensor type text from ISMSENSORTYPE, and the rest from
            ' SENSORTYPE; every other column is identical. Manual temperature prints with two
            ' decimals, so 25 becomes "25.00".
            If constants.iMeterModelNumber = 14 Or constants.iMeterModelNumber = 15 Then
                For i = 0 To k
                    sMeterSetup = sMeterSetup + constants.CHANNELNAME(i) + vbTab + constants.ISMSENSORTYPE(iSensorType(i)) + vbTab + vbTab + FormatFloatDigits(dCellMultiplier(i)) + vbTab + FormatFloatDigits(dCellAdder(i)) + vbTab + vbTab + FormatFloatDigits(dCellTempMultipliter(i)) + vbTab + FormatFloatDigits(dCellTempAdder(i)) + vbTab + vbTab + constants.TEMPSOURCE(bManTempState(i)) + vbTab + dManTemp(i).ToString("f2") & vbNewLine
                Next
            Else
                For i = 0 To k
                    sMeterSetup = sMeterSetup + constants.CHANNELNAME(i) + vbTab + constants.SENSORTYPE(iSensorType(i)) + vbTab + vbTab + FormatFloatDigits(dCellMultiplier(i)) + vbTab + FormatFloatDigits(dCellAdder(i)) + vbTab + vbTab + FormatFloatDigits(dCellTempMultipliter(i)) + vbTab + FormatFloatDigits(dCellTempAdder(i)) + vbTab + vbTab + constants.TEMPSOURCE(bManTempState(i)) + vbTab + dManTemp(i).ToString("f2") & vbNewLine
                Next
            End If

            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            ' The pH section appears only for models 2, 8, 3, 9, 14 and 15. Its check is called
            ' after the section title but still before any row reads the pH arrays.
            If constants.iMeterModelNumber = 2 Or constants.iMeterModelNumber = 8 Or _
                constants.iMeterModelNumber = 3 Or constants.iMeterModelNumber = 9 Or _
                constants.iMeterModelNumber = 14 Or constants.iMeterModelNumber = 15 Then

                sMeterSetup = sMeterSetup + vbNewLine + "pH Setup" + vbNewLine
                CheckpHSetupData()
                sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
                sMeterSetup = sMeterSetup + vbTab + "pH IP" + vbTab + "pH STC" + vbTab + vbTab + "pH Buffer" + vbTab + "pH Drift" + vbTab + vbTab + "Fix Cal Temp" + vbNewLine
                ' IP and STC print with three decimals, and buffer and drift as table text. The
                ' fixed calibration temperature flag prints as No/Yes, followed by its temperature
                ' with two decimals.
                For i = 0 To k
                    sMeterSetup = sMeterSetup + constants.CHANNELNAME(i) + vbTab + dIP(i).ToString("F3") + vbTab + dSTC(i).ToString("F3") + vbTab + vbTab + constants.PHBUFFER(iPHBuffer(i)) _
                        + vbTab + vbTab + constants.AUTOORMANUAL_1(iPHDrift(i)) + vbTab + vbTab + constants.NOORYES(iPHManualTState(i)) + vbTab + dIPManualTemp(i).ToString("F2") + vbNewLine
                Next
                sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

            End If


            ' The DO section appears for models 2, 8, 12, 14 and 15 and uses the same channel
            ' count k. Models 2, 8, 14 and 15 therefore get both the pH and the DO section.
            If constants.iMeterModelNumber = 2 Or constants.iMeterModelNumber = 8 Or _
                constants.iMeterModelNumber = 12 Or constants.iMeterModelNumber = 14 Or constants.iMeterModelNumber = 15 Then

                Call CheckDOSetupData()

                sMeterSetup = sMeterSetup + vbNewLine + "DO Setup" + vbNewLine
                sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
                sMeterSetup = sMeterSetup + vbTab + "Salinity" + vbTab + vbTab + "Humidity%" + vbTab + "Atm Pressure" + vbTab + vbTab + "Pro Pressure" + vbNewLine
                For i = 0 To k
                    ' Salinity prints with three decimals and humidity with none, so 62.4 prints
                    ' "62". Each pressure prints with two decimals, then two spaces and its unit
                    ' label from PRESSUREUNIT.
                    sMeterSetup = sMeterSetup + constants.CHANNELNAME(i) + vbTab + dSalinity(i).ToString("f3") + vbTab + vbTab + dHumidity(i).ToString("f0") + vbTab + vbTab + dAtmPressure(i).ToString("F2") + "  " + constants.PRESSUREUNIT(iAtmUnit(i)) _
                        + vbTab + vbTab + dProPressure(i).ToString("f2") + "  " + constants.PRESSUREUNIT(iProUnit(i)) & vbNewLine
                Next
                sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

            End If

            ' Runs before the measurement rows read the mode, range, compensation and averaging
            ' arrays.
            Call CheckMeasurementSetupData()


            sMeterSetup = sMeterSetup + vbNewLine + "Measurement Setup" + vbNewLine
            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            sMeterSetup = sMeterSetup + vbTab + "CH" + vbTab + "Mode" + vbTab + vbTab + "Range" + vbTab + "Compensation" + vbTab + "Linear" + vbTab + vbTab + "Average" + vbTab + vbTab + "Resolution" + vbNewLine
            ' Every model in this layout gets four measurement rows, whatever its channel count.
            ' Each row names the channel it reads from through iMeasurementOnChannel and
            ' CHANNELNAME_1.
            k = 3
            For i = 0 To k
                ' Mode text passes through FormatThisString and is joined to the range text with
                ' no tab between them. The linear compensation value has three decimals, and the
                ' row uses the FLOWRESOLUTION table for resolution.
                sMeterSetup = sMeterSetup + constants.FLOWMEASUREMENTNAME_Model1(i) + vbTab + constants.CHANNELNAME_1(iMeasurementOnChannel(i)) + vbTab + FormatThisString(constants.MEASUREMODE(iModes(i))) + constants.MEASURERANGE(iRanges(i)) + vbTab + constants.COMPENSATION(iCompMode(i)) + vbTab + dCompLinearValue(i).ToString("F3") + vbTab + vbTab + constants.AVERAGING(iAvgMode(i)) + vbTab + vbTab + constants.FLOWRESOLUTION(iDisplayResolution(i)) & vbNewLine
            Next
            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

            Call CheckAlarmCleanSetupData()

            sMeterSetup = sMeterSetup + vbNewLine + "Alarm/Clean Setup" + vbNewLine
            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

            ' The models that get the pH section also get the Rg and Rr diagnostic columns. All
            ' other models print only power, software, cell open and cell shorted.
            If constants.iMeterModelNumber = 2 Or constants.iMeterModelNumber = 8 Or _
                constants.iMeterModelNumber = 3 Or constants.iMeterModelNumber = 9 Or _
                constants.iMeterModelNumber = 14 Or constants.iMeterModelNumber = 15 Then

                ' For ISM models 14 and 15 the last two headings read as channel disconnects. The
                ' values printed under them are still iCellOpenFailure and iCellShortFailure, as
                ' for the other models.
                If constants.iMeterModelNumber = 14 Or constants.iMeterModelNumber = 15 Then
                    sMeterSetup = sMeterSetup + "Alarm Relay" + vbTab + "Power Failure" + vbTab + "Software Failure" + vbTab + "pH Rg Failure" + vbTab + "pH Rr Failure" + vbTab + "ChA Disconnect" + vbTab + "ChB Disconnect" & vbNewLine
                Else
                    sMeterSetup = sMeterSetup + "Alarm Relay" + vbTab + "Power Failure" + vbTab + "Software Failure" + vbTab + "pH Rg Failure" + vbTab + "pH Rr Failure" + vbTab + "Cell Open" + vbTab + "Cell Shorted" & vbNewLine
                End If

                sMeterSetup = sMeterSetup + constants.RELAYNAME(iAlarmRelay) + vbTab + vbTab + constants.NOORYES(iPowerFailure) + vbTab + vbTab + constants.NOORYES(iSoftwareFailure) + vbTab + vbTab + constants.NOORYES(iRgDiagFailure) + vbTab + vbTab + constants.NOORYES(iRrDiagFailure) + vbTab + vbTab + constants.NOORYES(iCellOpenFailure) + vbTab + vbTab + constants.NOORYES(iCellShortFailure) & vbNewLine
            Else
                sMeterSetup = sMeterSetup + "Alarm Relay" + vbTab + "Power Failure" + vbTab + vbTab + "Software Failure" + vbTab + vbTab + "Cell Open" + vbTab + "Cell Shorted" & vbNewLine
                sMeterSetup = sMeterSetup + constants.RELAYNAME(iAlarmRelay) + vbTab + vbTab + constants.NOORYES(iPowerFailure) + vbTab + vbTab + vbTab + constants.NOORYES(iSoftwareFailure) + vbTab + vbTab + vbTab + constants.NOORYES(iCellOpenFailure) + vbTab + vbTab + constants.NOORYES(iCellShortFailure) & vbNewLine
            End If
            ' Prints the clean relay, the interval with two decimals and the clean time with none.
            ' Only this layout reports cleaning.
            sMeterSetup = sMeterSetup + "Clean Relay" + vbTab + "Clean Interval" + vbTab + "Clean Time" & vbNewLine
            sMeterSetup = sMeterSetup + constants.RELAYNAME(iCleanRelay) + vbTab + vbTab + dCleanInterval.ToString("f2") + vbTab + vbTab + dCleanTime.ToString("f0") & vbNewLine
            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine
            ' Runs before the display rows read iDisplayOnMeasurement, the names, iBackLihgt and
            ' iErrorDisplay.
            Call CheckDisplaySetupData()
            sMeterSetup = sMeterSetup + "Display Setup" + vbNewLine
            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
            ' Four fixed display lines, each resolved through FLOWMEASUREMENTNAME_Model1. The
            ' names, backlight and error display settings sit in a right-hand column beside them,
            ' not on rows of their own.
            sMeterSetup = sMeterSetup + constants.DISPLAYLINE(0) + vbTab + "On Measurement" + vbTab + vbTab + constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(0)) + vbTab + vbTab + "Name 1" + vbTab + vbTab + sName + vbNewLine
            sMeterSetup = sMeterSetup + constants.DISPLAYLINE(1) + vbTab + "On Measurement" + vbTab + vbTab + constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(1)) + vbTab + vbTab + "Name 2" + vbTab + vbTab + sName_1 + vbNewLine
            sMeterSetup = sMeterSetup + constants.DISPLAYLINE(2) + vbTab + "On Measurement" + vbTab + vbTab + constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(2)) + vbTab + vbTab + "BackLight" + vbTab + constants.BACKLIGHT3(iBackLihgt) + vbNewLine
            sMeterSetup = sMeterSetup + constants.DISPLAYLINE(3) + vbTab + "On Measurement" + vbTab + vbTab + constants.FLOWMEASUREMENTNAME_Model1(iDisplayOnMeasurement(3)) + vbTab + vbTab + "Error Display" + vbTab + constants.OFFORON(iErrorDisplay) + vbNewLine
            sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine
        End If

        ' From here the code is shared by every model. The hold and system sections always go to
        ' page 1, whichever layout built the earlier sections.
        Call CheckHoldSetupData()
        sMeterSetup = sMeterSetup + "Hold Setup" + vbNewLine
        sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
        sMeterSetup = sMeterSetup + "Hold Outputs" + vbTab + "USB Hold" + vbTab + "Digital Line 1" + vbTab + "Digital Line 2" + vbNewLine
        ' Outputs hold is a No/Yes flag, while the USB and both digital line settings have their
        ' own text tables.
        sMeterSetup = sMeterSetup + constants.NOORYES(iCalHold) + vbTab + vbTab + constants.USBHOLD(iUSB) + vbTab + vbTab + constants.DIGITALINEHOLD(iDigitalLine1) + vbTab + vbTab + constants.DIGITALINEHOLD(iDigitalLine2) + vbNewLine
        sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine
        Call CheckSystemSetupData()
        sMeterSetup = sMeterSetup + "System Setup" + vbNewLine
        sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
        sMeterSetup = sMeterSetup + "Language" + vbTab + "Cal Unlock" + vbTab + "Lockout    " + vbTab + "Master Password" + vbTab + vbTab + "User Password" + vbNewLine
        ' Passwords print zero-padded to five digits, so 42 becomes "00042". D5 only pads, so a
        ' value with more digits prints them all.
        sMeterSetup = sMeterSetup + constants.LANGUAGE_1(iLanguage) + vbTab + vbTab + constants.NOORYES(iCalMenuOffOn) + vbTab + vbTab + constants.NOORYES(iLockoutStates) + vbTab + vbTab + iPassword.ToString("D5") + vbTab + vbTab + vbTab + iPassword_1.ToString("D5") & vbNewLine & vbNewLine
        sMeterSetup = sMeterSetup + "System Setup Configure Operator" + vbNewLine
        sMeterSetup = sMeterSetup + "Cal key" + vbTab + vbTab + "Quick Setup" + vbTab + "Configuration" + vbTab + "System" + vbTab + vbTab + "PID Setup" + vbTab + "Service" & vbNewLine
        ' Each operator menu permission prints as Off/On text from OFFORON, indexed by its stored
        ' flag.
        sMeterSetup = sMeterSetup + constants.OFFORON(bCalKey) + vbTab + vbTab + constants.OFFORON(bQuickSetup) + vbTab + vbTab + constants.OFFORON(bConfigMenu) + vbTab + vbTab + constants.OFFORON(bSystemMenu) + vbTab + vbTab + constants.OFFORON(bPIDMenu) + vbTab + vbTab + constants.OFFORON(bServiceMenu) + vbNewLine
        sMeterSetup = sMeterSetup + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine & vbNewLine

        ' Sets the analog output count for page 2: four outputs (k = 3) for models 1, 2, 5, 7, 8
        ' and 15, and two (k = 1) for all others, including flow model 4.
        If constants.iMeterModelNumber = 2 Or constants.iMeterModelNumber = 8 Or _
            constants.iMeterModelNumber = 1 Or constants.iMeterModelNumber = 7 Or _
            constants.iMeterModelNumber = 5 Or constants.iMeterModelNumber = 15 Then

            k = 3
        Else
            k = 1
        End If

        ' All remaining text is appended to sMeterSetup_Page2, after the header written at the top
        ' of whichever branch ran.
        Call CheckAnalogSetupData()
        sMeterSetup_Page2 = sMeterSetup_Page2 + "Analog Setup" + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "     Sig    Alarm" + vbTab + "Type" + vbTab + "Range" + vbTab + "Min" + vbTab + "Mid" + vbTab + "Max" + vbTab + "Unit" + vbTab + "Decade" + vbTab + "Hold" + vbTab + vbTab + "Value" & vbNewLine
        For i = 0 To k
            ' Model 5 takes the signal name from AOUTSIGFLOW2 and prints min, mid and max with
            ' three fixed decimals. Other models use AOUTMEASURE and FormatFloatDigits. The decade
            ' is stored zero-based and shown one-based: a stored 0 prints "1" and a stored 2
            ' prints "3".
            If constants.iMeterModelNumber = 5 Then

                sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(i) + "     " + constants.AOUTSIGFLOW2(iAoutSignal(i)) + "    " + constants.AOUTALARM(bAoutErr(i)) + vbTab + constants.AOUTTYPE(bAoutType(i)) + vbTab + constants.AOUTRANGE(bAoutRange(i)) + vbTab + dAoutMin(i).ToString("F3") + vbTab + dAoutMid(i).ToString("F3") + vbTab + dAoutMax(i).ToString("F3") + vbTab + constants.AOUTUNIT(iAoutUnit(i)) + vbTab + (bAoutDecade(i) + 1).ToString("D1") + vbTab + constants.AOUTHOLD(bAoutHoldType(i)) + vbTab + vbTab + dAoutHoldOnFixedValue(i).ToString("f2") & vbNewLine
            Else

                sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(i) + "     " + constants.AOUTMEASURE(iAoutSignal(i)) + "    " + constants.AOUTALARM(bAoutErr(i)) + vbTab + constants.AOUTTYPE(bAoutType(i)) + vbTab + constants.AOUTRANGE(bAoutRange(i)) + vbTab + FormatFloatDigits(dAoutMin(i)) + vbTab + FormatFloatDigits(dAoutMid(i)) + vbTab + FormatFloatDigits(dAoutMax(i)) + vbTab + constants.AOUTUNIT(iAoutUnit(i)) + vbTab + (bAoutDecade(i) + 1).ToString("D1") + vbTab + constants.AOUTHOLD(bAoutHoldType(i)) + vbTab + vbTab + dAoutHoldOnFixedValue(i).ToString("f2") & vbNewLine
            End If
        Next
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
        ' Runs before the setpoint rows read the signal, type, relay and value arrays.
        Call CheckSetpointSetupData()
        sMeterSetup_Page2 = sMeterSetup_Page2 + vbNewLine + "Setpoint Setup" + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

        ' Setpoint count: model 5 has eight (0 to 7), models 1, 2, 7, 8 and 15 have six, and all
        ' others four.
        If constants.iMeterModelNumber = 5 Then
            k = 7
        Else
            If constants.iMeterModelNumber = 2 Or constants.iMeterModelNumber = 8 Or _
                constants.iMeterModelNumber = 1 Or constants.iMeterModelNumber = 7 Or _
                constants.iMeterModelNumber = 15 Then

                k = 5
            Else
                k = 3
            End If
        End If
        sMeterSetup_Page2 = sMeterSetup_Page2 + vbTab + "Signal" + vbTab + "Type" + vbTab + "Relay" + vbTab + "Overange" + vbTab + "Value 1" + vbTab + vbTab + "Value 2" + vbTab + vbTab + "Unit" & vbNewLine
        For i = 0 To k
            ' Same split as the analog rows: model 5 uses the flow signal table and three-decimal
            ' values, and other models use AOUTMEASURE and FormatFloatDigits. Both print two
            ' setpoint values and a unit from AOUTUNIT.
            If constants.iMeterModelNumber = 5 Then
                sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(i) + vbTab + constants.AOUTSIGFLOW2(iSpSignal(i)) + vbTab + constants.SPTYPE_1(iSpType(i)) + vbTab + constants.RELAYNAME(iSpRelay(i)) + vbTab + constants.NOORYES(bSpIgnorOver(i)) + vbTab + vbTab + dSpValue(i).ToString("F3") + vbTab + vbTab + dSpValue_2(i).ToString("F3") + vbTab + vbTab + constants.AOUTUNIT(iSpUnit(i)) & vbNewLine
            Else
                sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(i) + vbTab + constants.AOUTMEASURE(iSpSignal(i)) + vbTab + constants.SPTYPE_1(iSpType(i)) + vbTab + constants.RELAYNAME(iSpRelay(i)) + vbTab + constants.NOORYES(bSpIgnorOver(i)) + vbTab + vbTab + FormatFloatDigits(dSpValue(i)) + vbTab + vbTab + FormatFloatDigits(dSpValue_2(i)) + vbTab + vbTab + constants.AOUTUNIT(iSpUnit(i)) & vbNewLine
            End If
        Next
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
        Call CheckRelaySetupData()
        sMeterSetup_Page2 = sMeterSetup_Page2 + vbNewLine + "Relay Setup" + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

        ' Relay count: six relays (k = 5) for models 1, 2, 7, 8 and 15, four otherwise. Model 5
        ' has eight setpoints but only four relay rows here.
        If constants.iMeterModelNumber = 1 Or constants.iMeterModelNumber = 2 Or _
            constants.iMeterModelNumber = 7 Or constants.iMeterModelNumber = 8 Or constants.iMeterModelNumber = 15 Then

            k = 5
        Else
            k = 3
        End If

        ' No loop uses k here. Relays 0 to 3 are written one by one, and relays 4 and 5 only when
        ' k is 5.
        sMeterSetup_Page2 = sMeterSetup_Page2 + vbTab + "Delay" + vbTab + "Hys" + vbTab + "Hold" + vbTab + "State" & vbNewLine

        ' iRHysterFlag chooses which hysteresis field prints. A 0 shows the integer iRHyster
        ' padded to two digits (5 prints "05"); any other value shows iRHysterDecimal with two
        ' decimals (0.5 prints "0.50"). The delay is padded to three digits, so 7 prints "007".
        If ((iRHysterFlag(0) = 0)) Then
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(0) + vbTab + iRDelay(0).ToString("d3") + vbTab + iRHyster(0).ToString("d2") + vbTab + constants.RELAYHOLD(iRelayHold(0)) + vbTab + constants.RELAYSTATE(iRNormal(0)) + vbNewLine
        Else
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(0) + vbTab + iRDelay(0).ToString("d3") + vbTab + iRHysterDecimal(0).ToString("f2") + vbTab + constants.RELAYHOLD(iRelayHold(0)) + vbTab + constants.RELAYSTATE(iRNormal(0)) + vbNewLine
        End If
        If ((iRHysterFlag(1) = 0)) Then
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(1) + vbTab + iRDelay(1).ToString("d3") + vbTab + iRHyster(1).ToString("d2") + vbTab + constants.RELAYHOLD(iRelayHold(1)) + vbTab + constants.RELAYSTATE(iRNormal(1)) + vbNewLine
        Else
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(1) + vbTab + iRDelay(1).ToString("d3") + vbTab + iRHysterDecimal(1).ToString("f2") + vbTab + constants.RELAYHOLD(iRelayHold(1)) + vbTab + constants.RELAYSTATE(iRNormal(1)) + vbNewLine
        End If
        If ((iRHysterFlag(2) = 0)) Then
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(2) + vbTab + iRDelay(2).ToString("d3") + vbTab + iRHyster(2).ToString("d2") + vbTab + constants.RELAYHOLD(iRelayHold(2)) + vbTab + constants.RELAYSTATE(iRNormal(2)) + vbNewLine
        Else
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(2) + vbTab + iRDelay(2).ToString("d3") + vbTab + iRHysterDecimal(2).ToString("f2") + vbTab + constants.RELAYHOLD(iRelayHold(2)) + vbTab + constants.RELAYSTATE(iRNormal(2)) + vbNewLine
        End If
        If ((iRHysterFlag(3) = 0)) Then
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(3) + vbTab + iRDelay(3).ToString("d3") + vbTab + iRHyster(3).ToString("d2") + vbTab + constants.RELAYHOLD(iRelayHold(3)) + vbTab + constants.RELAYSTATE(iRNormal(3)) + vbNewLine
        Else
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(3) + vbTab + iRDelay(3).ToString("d3") + vbTab + iRHysterDecimal(3).ToString("f2") + vbTab + constants.RELAYHOLD(iRelayHold(3)) + vbTab + constants.RELAYSTATE(iRNormal(3)) + vbNewLine
        End If

        ' Relays 4 and 5 repeat the per-relay pattern by hand. Since no loop covers these rows, a
        ' change to the row format must be made in all six copies.
        If k = 5 Then
            If ((iRHysterFlag(4) = 0)) Then
                sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(4) + vbTab + iRDelay(4).ToString("d3") + vbTab + iRHyster(4).ToString("d2") + vbTab + constants.RELAYHOLD(iRelayHold(4)) + vbTab + constants.RELAYSTATE(iRNormal(4)) + vbNewLine
            Else
                sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(4) + vbTab + iRDelay(4).ToString("d3") + vbTab + iRHysterDecimal(4).ToString("f2") + vbTab + constants.RELAYHOLD(iRelayHold(4)) + vbTab + constants.RELAYSTATE(iRNormal(4)) + vbNewLine
            End If
            If ((iRHysterFlag(5) = 0)) Then
                sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(5) + vbTab + iRDelay(5).ToString("d3") + vbTab + iRHyster(5).ToString("d2") + vbTab + constants.RELAYHOLD(iRelayHold(5)) + vbTab + constants.RELAYSTATE(iRNormal(5)) + vbNewLine
            Else
                sMeterSetup_Page2 = sMeterSetup_Page2 + constants.AOUTSIG(5) + vbTab + iRDelay(5).ToString("d3") + vbTab + iRHysterDecimal(5).ToString("f2") + vbTab + constants.RELAYHOLD(iRelayHold(5)) + vbTab + constants.RELAYSTATE(iRNormal(5)) + vbNewLine
            End If

        End If

        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

        ' PID settings are single values rather than arrays, so each PID group prints one row for
        ' every model.
        Call CheckPIDSetupData()
        sMeterSetup_Page2 = sMeterSetup_Page2 + vbNewLine + "PID Setup" + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine

        sMeterSetup_Page2 = sMeterSetup_Page2 + "PID Auto/Manual" + vbTab + vbTab + "PID Display" + vbNewLine
        ' Auto/manual text comes from PIDAUTOMANUAL, and the display flag prints as No/Yes.
        sMeterSetup_Page2 = sMeterSetup_Page2 + constants.PIDAUTOMANUAL(iPIDAutoOrManual) + vbTab + vbTab + vbTab + constants.NOORYES(iPIDDisplay) + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------" + vbNewLine

        sMeterSetup_Page2 = sMeterSetup_Page2 + vbNewLine + "PID Tune Parameter" + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "-----------------------------------------------------------------------------------------------------------------------------------------" & vbNewLine

        sMeterSetup_Page2 = sMeterSetup_Page2 + "PID Sig" + vbTab + vbTab + "PID Gain" + vbTab + "Tr (minute)" + vbTab + "Td (minute)" + vbTab + "Dead Band +/-" + vbTab + "Setpoint Value" & vbNewLine


        ' Model 5 names the controlled signal from PIDONFLOWSIGNAL, and other models from
        ' PIDONSIGNAL. Tr and Td always print with three decimals, while gain, dead band and
        ' setpoint go through FormatFloatDigits; the setpoint's unit comes from AOUTUNIT.
        If constants.iMeterModelNumber = 5 Then
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.PIDONFLOWSIGNAL(iPIDSig) + vbTab + vbTab + FormatFloatDigits(dPIDGain) + vbTab + vbTab + dPIDTr.ToString("f3") + vbTab + vbTab + dPIDTd.ToString("f3") + vbTab + vbTab + FormatFloatDigits(dPIDDeadBand) + vbTab + vbTab + FormatFloatDigits(dPIDSPValue) + vbTab + constants.AOUTUNIT(iPIDUnit) & vbNewLine & vbNewLine
        Else
            sMeterSetup_Page2 = sMeterSetup_Page2 + constants.PIDONSIGNAL(iPIDSig) + vbTab + vbTab + FormatFloatDigits(dPIDGain) + vbTab + vbTab + dPIDTr.ToString("f3") + vbTab + vbTab + dPIDTd.ToString("f3") + vbTab + vbTab + FormatFloatDigits(dPIDDeadBand) + vbTab + vbTab + FormatFloatDigits(dPIDSPValue) + vbTab + constants.AOUTUNIT(iPIDUnit) & vbNewLine & vbNewLine
        End If

        sMeterSetup_Page2 = sMeterSetup_Page2 + "Prop Limit Low" + vbTab + vbTab + "Prop Limit High" + vbTab + vbTab + "Corner Low" + vbTab + vbTab + "Corner High" & vbNewLine
        ' Proportional limits and corner points go through FormatFloatDigits. Triple tabs line
        ' them up under their wider headings.
        sMeterSetup_Page2 = sMeterSetup_Page2 + FormatFloatDigits(dPIDPorgLow) + vbTab + vbTab + vbTab + FormatFloatDigits(dPIDPorgHigh) + vbTab + vbTab + vbTab + FormatFloatDigits(dPIDCornerLowx) + vbTab + vbTab + vbTab + FormatFloatDigits(dPIDCornerHighx) & vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "-----------------------------------------------------------------------------------------------------------------------------------------" & vbNewLine

        sMeterSetup_Page2 = sMeterSetup_Page2 + vbNewLine + "PID Mode" + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------" + vbNewLine
        ' Prints the PID mode from PIDMODE_1, then the two analog outputs and two relays it
        ' drives, named via RELAYNAME, each group with its hold text from USBHOLD.
        sMeterSetup_Page2 = sMeterSetup_Page2 + "PID Mode" + vbTab + constants.PIDMODE_1(iPIDMode) + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + vbNewLine + "Analog #1" + vbTab + "Analog #2" + vbTab + "Analog Hold" + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + constants.RELAYNAME(iPIDFirstAout) + vbTab + vbTab + constants.RELAYNAME(iPIDSecondAout) + vbTab + vbTab + constants.USBHOLD(iPIDAoutHold) + vbNewLine
        sMeterSetup_Page2 = sMeterSetup_Page2 + vbNewLine + "Relay Mode" + vbTab + "Relay #1" + vbTab + "Relay #2" + vbTab + "Pulse Length" + vbTab + "Pulse Frequency" + vbTab + vbTab + "Relay Hold" + vbNewLine
        ' Pulse length and frequency are zero-padded to three digits, so 15 prints "015".
        sMeterSetup_Page2 = sMeterSetup_Page2 + constants.PIDRELAYMODE(iPIDRelayMode) + vbTab + constants.RELAYNAME(iPIDFirstRelay) + vbTab + vbTab + constants.RELAYNAME(iPIDSecondRelay) + vbTab + vbTab + iPIDPulseLength.ToString("D3") + vbTab + vbTab + iPIDPulseFrequency.ToString("D3") + vbTab + vbTab + vbTab + constants.USBHOLD(iPIDRelayHold) + vbNewLine


        ' The final rule closes page 2 with no blank line after it.
        sMeterSetup_Page2 = sMeterSetup_Page2 + "--------------------------------------------------------------------------------------------------------------------------------------------------------------" + vbNewLine
    End Sub

#End Region


End Class
