' Loads a saved meter configuration from a binary settings stream into the form's shared fields,
' then pushes those fields into the setup controls. ReadDatFile reads values one at a time in a
' fixed order, and after each group calls the matching Display routine, so the controls fill in as
' the read advances. Some groups exist only when the stored sensor types or the channel count call
' for them, so the stream's layout depends on values read earlier in it. The pH, DO and alarm
' routines take their sensor-type choices from the combo boxes and indices that
' DisplayChannelSetup sets, so the call order inside ReadDatFile matters. SettingsFileBinder
' limits which types the formatter may create.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class M200
	Inherits System.Windows.Forms.Form

    'only plain values are expected in a settings file
    Friend NotInheritable Class SettingsFileBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Called by the formatter for every type named in the stream. It returns a Type only when
        ''' the assembly name starts with mscorlib (case ignored) and the type is one of the listed
        ''' primitive, String or DateTime types. For example, "System.Int32" resolves, but a List or
        ''' any custom class does not.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If assemblyName IsNot Nothing AndAlso assemblyName.StartsWith("mscorlib", StringComparison.OrdinalIgnoreCase) Then
                Select Case typeName
                    Case "System.Boolean", "System.Byte", "System.SByte", "System.Char", "System.Int16", "System.UInt16", _
                         "System.Int32", "System.UInt32", "System.Int64", "System.UInt64", "System.Single", "System.Double", _
                         "System.Decimal", "System.String", "System.DateTime"
                        Return System.Type.GetType(typeName)
                End Select
            End If
            ' Any other type, or a Nothing assembly name, ends here. The SerializationException
            ' propagates out of Deserialize and so out of ReadDatFile.
            Throw New System.Runtime.Serialization.SerializationException("Unexpected type in settings file: " & typeName)
        End Function
    End Class

	''' <summary>
	''' Expects input to be at the start of a stream written in the same field order. On a model
	''' mismatch it closes input and returns with bReadFileError set. Otherwise it fills the fields,
	''' refreshes each setup group and closes input at the end.
	''' </summary>
	Private Sub ReadDatFile(ByRef input As FileStream)
        Dim ii As Short
        Dim bTempByte As Byte
        Dim iTempInteger As Integer
        Dim deserializer As New BinaryFormatter
        ' Used only as the catch variable of the cell-failure read near the end.
        Dim ErrorException As Exception

        ' The binder must be set before the first Deserialize call so that every value read passes
        ' the type check.
        deserializer.Binder = New SettingsFileBinder()
        ' Cleared on entry so a caller sees True only for a mismatch found in this call.
        bReadFileError = False
		' The first record is the model number. With Option Strict Off, each Object returned by
		' Deserialize is converted to the target field's type at run time, so a value of an
		' incompatible type throws at the assignment.
		iTempInteger = deserializer.Deserialize(input)
        ' A file for another model leaves every other field untouched. If the first integer
        ' differs from iMeterModelNumber, nothing more is read.
        If iTempInteger <> iMeterModelNumber Then
            bReadFileError = True
            input.Close()
        Else
            'set the memory mapping to what the & is
            iMeterModelNumber = iTempInteger
            'set max channels for checkup routines

            If (b2ChannelM200) Then bTempByte = 1 Else bTempByte = 0


            'reset all memory mapping to what the & file is 
            For ii = 0 To bTempByte Step 1
                ' Per-channel calibration block of seven values. It is read once on a
                ' single-channel meter (bTempByte 0) and twice on a two-channel one (bTempByte 1),
                ' so the stream length differs by variant.
                iSensorType(ii) = deserializer.Deserialize(input)
                dCellMultiplier(ii) = deserializer.Deserialize(input)
                dCellTempMultipliter(ii) = deserializer.Deserialize(input)
                dCellAdder(ii) = deserializer.Deserialize(input)
                dCellTempAdder(ii) = deserializer.Deserialize(input)
                bManTempState(ii) = deserializer.Deserialize(input)
                dManTemp(ii) = deserializer.Deserialize(input)
            Next ii
            'Update the channel sensor type selection locations
            DisplayChannelSetup()

            'PH memory file
            If iSensorType(0) = 0 Then
                ' These six values are in the stream only when channel A's stored sensor type is
                ' 0. Skipping them otherwise keeps the later reads aligned with what the writer
                ' emitted.
                dIP(0) = deserializer.Deserialize(input)
                dSTC(0) = deserializer.Deserialize(input)
                iPHBuffer(0) = deserializer.Deserialize(input)
                iPHDrift(0) = deserializer.Deserialize(input)
                iPHManualTState(0) = deserializer.Deserialize(input)
                dIPManualTemp(0) = deserializer.Deserialize(input)
            End If

            ' On a single-channel meter iSensorType(1) was not read above, so this test uses
            ' whatever value the field already held.
            If iSensorType(1) = 0 Then
                dIP(1) = deserializer.Deserialize(input)
                dSTC(1) = deserializer.Deserialize(input)
                iPHBuffer(1) = deserializer.Deserialize(input)
                iPHDrift(1) = deserializer.Deserialize(input)
                iPHManualTState(1) = deserializer.Deserialize(input)
                dIPManualTemp(1) = deserializer.Deserialize(input)
            End If

            'update the PH setup location
            DisplayPHSetup()

            'DO memory file
            If iSensorType(0) = 3 Then
                ' Same rule for sensor type 3: six values per matching channel, read in this
                ' order.
                dSalinity(0) = deserializer.Deserialize(input)
                dHumidity(0) = deserializer.Deserialize(input)
                dAtmPressure(0) = deserializer.Deserialize(input)
                dProPressure(0) = deserializer.Deserialize(input)
                iAtmUnit(0) = deserializer.Deserialize(input)
                iProUnit(0) = deserializer.Deserialize(input)
            End If

            ' As with the pH test, on a single-channel meter this test sees the value already held
            ' in iSensorType(1).
            If iSensorType(1) = 3 Then
                dSalinity(1) = deserializer.Deserialize(input)
                dHumidity(1) = deserializer.Deserialize(input)
                dAtmPressure(1) = deserializer.Deserialize(input)
                dProPressure(1) = deserializer.Deserialize(input)
                iAtmUnit(1) = deserializer.Deserialize(input)
                iProUnit(1) = deserializer.Deserialize(input)
            End If
            ' Must come after DisplayChannelSetup, because it enables controls from the
            ' sensor-type combo boxes rather than from iSensorType.
            DisplayDOSetup()

            'Display Measurement Memory files
            bTempByte = 3
            For ii = 0 To bTempByte Step 1
                ' Four measurement entries of seven values each are always read, whatever the
                ' channel count.
                iMeasurementOnChannel(ii) = deserializer.Deserialize(input)
                iModes(ii) = deserializer.Deserialize(input)
                iRanges(ii) = deserializer.Deserialize(input)
                iCompMode(ii) = deserializer.Deserialize(input)
                dCompLinearValue(ii) = deserializer.Deserialize(input)
                iAvgMode(ii) = deserializer.Deserialize(input)
                iDisplayResolution(ii) = deserializer.Deserialize(input)
            Next ii

            ' Re-selects the sensor types and writes the four measurement rows into the controls.
            DisplayMeasurementSetup()

            'Alarm Memory Files
            iAlarmRelay = deserializer.Deserialize(input)
            ' The alarm and clean values are only stored here; DisplayAlarmCleanSetup shows them
            ' after the cell-failure read at the end.
            iPowerFailure = deserializer.Deserialize(input)
            iSoftwareFailure = deserializer.Deserialize(input)

            'Clean Memory Files
            iCleanRelay = deserializer.Deserialize(input)
            dCleanInterval = deserializer.Deserialize(input)
            dCleanTime = deserializer.Deserialize(input)

            ' These two values exist only when either channel's stored sensor type is 0. For
            ' example, types 3 and 0 read them, but types 3 and 3 do not.
            If iSensorType(0) = 0 Or iSensorType(1) = 0 Then
                iRgDiagFailure = deserializer.Deserialize(input)
                iRrDiagFailure = deserializer.Deserialize(input)
            End If


            'Display Memory file
            iDisplayOnMeasurement(0) = deserializer.Deserialize(input)
            ' Four display-line values, two name strings, backlight and error display are always
            ' present.
            iDisplayOnMeasurement(1) = deserializer.Deserialize(input)
            iDisplayOnMeasurement(2) = deserializer.Deserialize(input)
            iDisplayOnMeasurement(3) = deserializer.Deserialize(input)
            ' Names are kept as stored; DisplayDisplaySetup shows a nine-space name as an empty
            ' box.
            sName = deserializer.Deserialize(input)
            sName_1 = deserializer.Deserialize(input)
            iBackLihgt = deserializer.Deserialize(input)
            iErrorDisplay = deserializer.Deserialize(input)

            'update the Display setup location
            DisplayDisplaySetup()

            'Set Field Hold Memory Files
            iCalHold = deserializer.Deserialize(input)
            ' Five field-hold values. iUSB is also shown again by DisplaySystemSetup.
            iUSB = deserializer.Deserialize(input)
            iHold = deserializer.Deserialize(input)
            iDigitalLine1 = deserializer.Deserialize(input)
            iDigitalLine2 = deserializer.Deserialize(input)

            'update the  Field Hold setup location
            DisplayHoldSetup()


            'system setup 
            iLanguage = deserializer.Deserialize(input)
            iCalMenuOffOn = deserializer.Deserialize(input)
            iLockoutStates = deserializer.Deserialize(input)
            ' Both passwords are stored as integers and shown zero-padded to five digits.
            iPassword = deserializer.Deserialize(input)
            iPassword_1 = deserializer.Deserialize(input)
            ' Six menu-access booleans follow and are shown as check boxes.
            bCalKey = deserializer.Deserialize(input)
            bQuickSetup = deserializer.Deserialize(input)
            bConfigMenu = deserializer.Deserialize(input)
            bSystemMenu = deserializer.Deserialize(input)
            bPIDMenu = deserializer.Deserialize(input)
            bServiceMenu = deserializer.Deserialize(input)

            DisplaySystemSetup()

            ' Analog Setup files
            If b2ChannelM200 Then bTempByte = 3 Else bTempByte = 1
            ' Analog outputs have eleven values each: four outputs on a two-channel meter and two
            ' otherwise.
            For ii = 0 To bTempByte Step 1
                iAoutSignal(ii) = deserializer.Deserialize(input)
                bAoutErr(ii) = deserializer.Deserialize(input)
                bAoutType(ii) = deserializer.Deserialize(input)
                bAoutRange(ii) = deserializer.Deserialize(input)
                iAoutUnit(ii) = deserializer.Deserialize(input)
                dAoutMin(ii) = deserializer.Deserialize(input)
                dAoutMid(ii) = deserializer.Deserialize(input)
                dAoutMax(ii) = deserializer.Deserialize(input)
                bAoutDecade(ii) = deserializer.Deserialize(input)
                bAoutHoldType(ii) = deserializer.Deserialize(input)
                dAoutHoldOnFixedValue(ii) = deserializer.Deserialize(input)
            Next ii
            'update the analog setup location
            DisplayAnalogSetup()

            'set point Setup files
            If b2ChannelM200 Then bTempByte = 5 Else bTempByte = 3
            ' Setpoints have seven values each: six on a two-channel meter and four otherwise, so
            ' a single-channel stream holds 28 setpoint values here.
            For ii = 0 To bTempByte Step 1
                iSpSignal(ii) = deserializer.Deserialize(input)
                iSpType(ii) = deserializer.Deserialize(input)
                iSpRelay(ii) = deserializer.Deserialize(input)
                bSpIgnorOver(ii) = deserializer.Deserialize(input)
                iSpUnit(ii) = deserializer.Deserialize(input)
                dSpValue(ii) = deserializer.Deserialize(input)
                dSpValue_2(ii) = deserializer.Deserialize(input)

            Next ii
            'update the set point Setup location
            DisplaySetpointSetup()


            'Read relay setup files
            bTempByte = 1
            ' The relay block always holds two relays of four values each.
            For ii = 0 To bTempByte Step 1
                iRDelay(ii) = deserializer.Deserialize(input)
                iRHyster(ii) = deserializer.Deserialize(input)
                iRelayHold(ii) = deserializer.Deserialize(input)
                iRNormal(ii) = deserializer.Deserialize(input)
            Next ii
            'update the relay Setup location
            DisplayRelaySetup()


            'Cell Failure
            Try
                ' Read inside Try so that a stream ending before these values, or holding a
                ' rejected type, does not stop the load. The exception is dropped. If the first
                ' read succeeds and the second fails, only iCellOpenFailure changes.
                iCellOpenFailure = deserializer.Deserialize(input)
                iCellShortFailure = deserializer.Deserialize(input)
            Catch ErrorException
            End Try
            'update the alarm and clean setup location
            DisplayAlarmCleanSetup()

            ' Reached only on this path. An exception from any other read propagates to the caller
            ' before this line, leaving the fields read so far updated.
            input.Close()

        End If

	End Sub

	''' <summary>
	''' Fills the identity boxes from the last device response and maps the stored sensor types to
	''' combo indices. Channel B controls are enabled only on a two-channel meter. It also records
	''' both selected indices.
	''' </summary>
	Private Sub DisplayChannelSetup()

        ' sLastString receives the current response before CheckPartNumber runs.
        sLastString = sCommandResponse
        CheckPartNumber()
        ' The part-number text comes from PARTNUMBERTEXTM200 at iM300PartNumberIndex.
        partnumber.Text = PARTNUMBERTEXTM200(iM300PartNumberIndex)

		' Mid is 1-based, so the version is characters 14 to 21. A response shorter than 14
		' characters gives an empty string rather than an error.
		version.Text = Mid(sCommandResponse, 14, 8)

		' The serial number is characters 26 to 37 of the same response.
		serialnumber.Text = Mid(sCommandResponse, 26, 12)
        If b2ChannelM200 Then
            chbsensortype.Enabled = True
            bcellm.Enabled = True
            bcella.Enabled = True
            btempm.Enabled = True
            btempa.Enabled = True
        Else
            ' Clearing the selection leaves channel B at index -1, so iChbSensorSelected becomes
            ' -1 and the channel B pH and DO controls stay disabled.
            chbsensortype.SelectedIndex = -1
            chbsensortype.Enabled = False
            bcellm.Enabled = False
            bcella.Enabled = False
            btempm.Enabled = False
            btempa.Enabled = False
            btempsource.Enabled = False
            btemp.Enabled = False
        End If
        ' Stored types above 4 sit one position lower in the list. Type 5 selects index 4 and type
        ' 6 selects index 5, while type 4 also selects index 4.
        If iSensorType(0) > 4 Then
            chasensortype.SelectedIndex = iSensorType(0) - 1
        Else
            chasensortype.SelectedIndex = iSensorType(0)
        End If

        'if the sensor is not supported, use the default list 
        If (iSensorType(0) = 6) Then
            ' For type 6, the index from the mapping above is replaced by iSensorConnected(0).
            chasensortype.SelectedIndex = iSensorConnected(0)
        End If

        ' Calibration values are shown with four decimals, so 1.5 appears as 1.5000.
        acellm.Text = dCellMultiplier(0).ToString("f4")
        atempm.Text = dCellTempMultipliter(0).ToString("f4")
        acella.Text = dCellAdder(0).ToString("f4")
        atempa.Text = dCellTempAdder(0).ToString("f4")

        If b2ChannelM200 Then
            ' A cleared selection is first moved to 0, and then the stored type is applied.
            If chbsensortype.SelectedIndex < 0 Then chbsensortype.SelectedIndex = 0
            If iSensorType(1) > 4 Then
                chbsensortype.SelectedIndex = iSensorType(1) - 1
            Else
                chbsensortype.SelectedIndex = iSensorType(1)
            End If
            'if the sensor is not supported, use the default list 
            If (iSensorType(1) = 6) Then
                chbsensortype.SelectedIndex = iSensorConnected(1)
            End If

            bcellm.Text = dCellMultiplier(1).ToString("f4")
            btempm.Text = dCellTempMultipliter(1).ToString("f4")
            bcella.Text = dCellAdder(1).ToString("f4")
            btempa.Text = dCellTempAdder(1).ToString("f4")
        End If
            'the device comes back with the workin mode not selcted.
            iChaSensorSelected = chasensortype.SelectedIndex
            ' These recorded indices decide whether DisplayAlarmCleanSetup enables the two
            ' diagnostic alarm boxes.
            iChbSensorSelected = chbsensortype.SelectedIndex
    End Sub

    ''' <summary>
    ''' Runs device discovery through FindTheHid. Any exception goes to HandleException with the
    ''' form's name instead of escaping the click handler.
    ''' </summary>
    Private Sub cmdFindDevice_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindDevice.Click

        Try
            FindTheHid()
        Catch ex As Exception

            HandleException(Me.Name, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Index 0 in a channel's sensor-type box enables and fills that channel's six pH controls. Any
    ''' other index, including -1, only disables them and leaves their previous text and selection
    ''' in place.
    ''' </summary>
    Private Sub DisplayPHSetup()

        If chasensortype.SelectedIndex = 0 Then
            chaip.Enabled = True
            chastc.Enabled = True
            chaphbuffer.Enabled = True
            chadrift.Enabled = True
            chaphmt.Enabled = True
            chapht.Enabled = True
            chaip.Text = dIP(0).ToString("f3")
            chastc.Text = dSTC(0).ToString("f3")
            ' Stored integers are used directly as list indices, so each must be -1 or within the
            ' box's item range, or ComboBox throws ArgumentOutOfRangeException.
            chaphbuffer.SelectedIndex = iPHBuffer(0)
            chadrift.SelectedIndex = iPHDrift(0)
            chaphmt.SelectedIndex = iPHManualTState(0)
            chapht.Text = dIPManualTemp(0).ToString("f3")
        Else
            chaip.Enabled = False
            chastc.Enabled = False
            chaphbuffer.Enabled = False
            chadrift.Enabled = False
            chaphmt.Enabled = False
            chapht.Enabled = False
        End If
        If chbsensortype.SelectedIndex = 0 Then
            chbip.Enabled = True
            chbstc.Enabled = True
            chbphbuffer.Enabled = True
            chbdrift.Enabled = True
            chbphmt.Enabled = True
            chbpht.Enabled = True
            chbip.Text = dIP(1).ToString("f3")
            chbstc.Text = dSTC(1).ToString("f3")
            chbphbuffer.SelectedIndex = iPHBuffer(1)
            chbdrift.SelectedIndex = iPHDrift(1)
            chbphmt.SelectedIndex = iPHManualTState(1)
            chbpht.Text = dIPManualTemp(1).ToString("f3")
        Else
            chbip.Enabled = False
            chbstc.Enabled = False
            chbphbuffer.Enabled = False
            chbdrift.Enabled = False
            chbphmt.Enabled = False
            chbpht.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the pH routine, keyed on index 3: that channel's six DO controls are enabled
    ''' and filled, or else only disabled.
    ''' </summary>
    Private Sub DisplayDOSetup()

        If chasensortype.SelectedIndex = 3 Then
            chasalinity.Enabled = True
            chahumidity.Enabled = True
            atmpressure.Enabled = True
            aatmunit.Enabled = True
            propressure.Enabled = True
            aprounit.Enabled = True
            chasalinity.Text = dSalinity(0).ToString("f3")
            ' Humidity is shown as a whole number and both pressures with two decimals.
            chahumidity.Text = dHumidity(0).ToString("f0")
            atmpressure.Text = dAtmPressure(0).ToString("f2")
            propressure.Text = dProPressure(0).ToString("f2")
            aatmunit.SelectedIndex = iAtmUnit(0)
            aprounit.SelectedIndex = iProUnit(0)
        Else
            chasalinity.Enabled = False
            chahumidity.Enabled = False
            atmpressure.Enabled = False
            aatmunit.Enabled = False
            propressure.Enabled = False
            aprounit.Enabled = False
        End If
        If chbsensortype.SelectedIndex = 3 Then
            chbsalinity.Enabled = True
            chbhumidity.Enabled = True
            btmpressure.Enabled = True
            batmunit.Enabled = True
            bpropressure.Enabled = True
            bprounit.Enabled = True
            chbsalinity.Text = dSalinity(1).ToString("f3")
            chbhumidity.Text = dHumidity(1).ToString("f0")
            btmpressure.Text = dAtmPressure(1).ToString("f2")
            bpropressure.Text = dProPressure(1).ToString("f2")
            batmunit.SelectedIndex = iAtmUnit(1)
            bprounit.SelectedIndex = iProUnit(1)
        Else
            chbsalinity.Enabled = False
            chbhumidity.Enabled = False
            btmpressure.Enabled = False
            batmunit.Enabled = False
            bpropressure.Enabled = False
            bprounit.Enabled = False
        End If
    End Sub
	''' <summary>
	''' Repeats the sensor-type mapping from DisplayChannelSetup, so the combo boxes and recorded
	''' indices reflect the types read earlier, then writes the four measurement rows.
	''' </summary>
	Private Sub DisplayMeasurementSetup()

        If iSensorType(0) > 4 Then
            chasensortype.SelectedIndex = iSensorType(0) - 1
        Else
            chasensortype.SelectedIndex = iSensorType(0)
        End If
        'if the sensor is not supported, use the default list 
        If (iSensorType(0) = 6) Then
            chasensortype.SelectedIndex = iSensorConnected(0)
        End If

        iChaSensorSelected = chasensortype.SelectedIndex

        ' On a two-channel meter, channel B's type is mapped the same way as channel A's.
        ' Otherwise the four measurement channel boxes are disabled but still receive their stored
        ' indices below.
        If b2ChannelM200 Then
            If chbsensortype.SelectedIndex < 0 Then chbsensortype.SelectedIndex = 0
            If iSensorType(1) > 4 Then
                chbsensortype.SelectedIndex = iSensorType(1) - 1
            Else
                chbsensortype.SelectedIndex = iSensorType(1)
            End If
            'if the sensor is not supported, use the default list 
            If (iSensorType(1) = 6) Then
                chbsensortype.SelectedIndex = iSensorConnected(1)
            End If

            iChbSensorSelected = chbsensortype.SelectedIndex
        Else
            'hide all the channel options that are not supported
            achannel.Enabled = False
            bchannel.Enabled = False
            cchannel.Enabled = False
            dchannel.Enabled = False
        End If

        ' Display Meaasurement Setup 
        achannel.SelectedIndex = iMeasurementOnChannel(0)
        bchannel.SelectedIndex = iMeasurementOnChannel(1)
        cchannel.SelectedIndex = iMeasurementOnChannel(2)
        dchannel.SelectedIndex = iMeasurementOnChannel(3)
        ' Modes and ranges pass through per-row lookup tables, so the stored value indexes the
        ' table, and the table entry gives the list index.
        amode.SelectedIndex = bModeConverttable_a(iModes(0))
        bmode.SelectedIndex = bModeConverttable_b(iModes(1))
        cmode.SelectedIndex = bModeConverttable_c(iModes(2))
        dmode.SelectedIndex = bModeConverttable_d(iModes(3))
        arange.SelectedIndex = bRangeConverttable_a(iRanges(0))
        brange.SelectedIndex = bRangeConverttable_b(iRanges(1))
        crange.SelectedIndex = bRangeConverttable_c(iRanges(2))
		drange.SelectedIndex = bRangeConverttable_d(iRanges(3))

		' Compensation, averaging and resolution values are used directly as list indices.
		acomp.SelectedIndex = iCompMode(0)
		bcomp.SelectedIndex = iCompMode(1)
		ccomp.SelectedIndex = iCompMode(2)
		dcomp.SelectedIndex = iCompMode(3)
		' Linear compensation values are shown with two decimals.
		alinear.Text = dCompLinearValue(0).ToString("f2")
		blinear.Text = dCompLinearValue(1).ToString("f2")
		clinear.Text = dCompLinearValue(2).ToString("f2")
		dlinear.Text = dCompLinearValue(3).ToString("f2")
		aaverage.SelectedIndex = iAvgMode(0)
		baverage.SelectedIndex = iAvgMode(1)
		caverage.SelectedIndex = iAvgMode(2)
		daverage.SelectedIndex = iAvgMode(3)
		line1resolution.SelectedIndex = iDisplayResolution(0)
		line2resolution.SelectedIndex = iDisplayResolution(1)
		line3resolution.SelectedIndex = iDisplayResolution(2)
		line4resolution.SelectedIndex = iDisplayResolution(3)
        

	End Sub
	
	''' <summary>
	''' Fills the alarm, clean and cell-failure controls. The two diagnostic boxes are enabled and
	''' filled only when either recorded selection is 0; otherwise they are disabled and keep their
	''' old selection.
	''' </summary>
	Private Sub DisplayAlarmCleanSetup()

        alarmrelay.SelectedIndex = iAlarmRelay
        powerf.SelectedIndex = iPowerFailure
        Softwaref.SelectedIndex = iSoftwareFailure
        cleanrelay.SelectedIndex = iCleanRelay
        ' The clean interval is shown with two decimals and the clean time as a whole number.
        cleanint.Text = dCleanInterval.ToString("f2")
        cleantime.Text = dCleanTime.ToString("f0")
        cellof.SelectedIndex = iCellOpenFailure
        cellsf.SelectedIndex = iCellShortFailure

        If (iChaSensorSelected = 0 Or iChbSensorSelected = 0) Then
            rgalarmf.Enabled = True
            rralarmf.Enabled = True
            rgalarmf.SelectedIndex = iRgDiagFailure
            rralarmf.SelectedIndex = iRrDiagFailure
        Else
            rgalarmf.Enabled = False
            rralarmf.Enabled = False
        End If

	End Sub

	''' <summary>
	''' Fills the four display-line boxes, the two name boxes, backlight and error display from the
	''' fields ReadDatFile just loaded.
	''' </summary>
	Private Sub DisplayDisplaySetup()


		line1sig.SelectedIndex = iDisplayOnMeasurement(0)
		line2sig.SelectedIndex = iDisplayOnMeasurement(1)
		line3sig.SelectedIndex = iDisplayOnMeasurement(2)
		line4sig.SelectedIndex = iDisplayOnMeasurement(3)
		name1.Text = sName
		' Only a name of exactly nine spaces is shown as empty; any other value, including blanks
		' of another length, is shown as stored.
		If name1.Text = "         " Then name1.Text = ""
		name2.Text = sName_1
        If name2.Text = "         " Then name2.Text = ""
		backlight.SelectedIndex = iBackLihgt
		errordisplay.SelectedIndex = iErrorDisplay

    End Sub

    ''' <summary>
    ''' Sets four hold controls. usb is set again from the same field by DisplaySystemSetup.
    ''' </summary>
    Private Sub DisplayHoldSetup()
        calhold.SelectedIndex = iCalHold
        usb.SelectedIndex = iUSB
        digitline1.SelectedIndex = iDigitalLine1
        digitline2.SelectedIndex = iDigitalLine2
    End Sub


    Private Sub DisplaySystemSetup()


        language.SelectedIndex = iLanguage
        caloffon.SelectedIndex = iCalMenuOffOn
        lockout.SelectedIndex = iLockoutStates
        usb.SelectedIndex = iUSB
        ' "D5" pads to five digits, so 42 shows as 00042; values with more digits are shown in
        ' full.
        masterpass.Text = iPassword.ToString("D5")
        userpass.Text = iPassword_1.ToString("D5")
        ' Each stored boolean maps straight to a check box state.
        calkey.Checked = bCalKey
        quicksetup.Checked = bQuickSetup
        configmenu.Checked = bConfigMenu
        systemmenu.Checked = bSystemMenu
        pidmenu.Checked = bPIDMenu
        servicemenu.Checked = bServiceMenu

    End Sub

End Class
