' Collects the measurement setup from the form's combo boxes and text boxes, fills in defaults,
' and stores it in shared arrays and fields before a BackgroundWorker talks to the meter. Send
' runs CheckMeasurementSetupData and then GetMeasurementModeandRange, and starts BWSendMode with
' BWID 0. Get clears the controls and starts the same worker with BWID 1. BWSendpHSetupData writes
' pH parameters one at a time by setting the shared CommandText, GetCommandString and
' CorrectString fields and then calling SendParameterNew. Both buttons set bLoadingAndSending and
' return early while it is already set, and the SelectedIndexChanged handlers enable the manual
' temperature and linear compensation inputs only for particular selections.
Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region "send measurement setup for pH"
    ''' <summary>
    ''' Sends six pH settings for channel 0, and six more for channel 1 on model numbers 2, 8 and
    ''' 15. SendParameterNew takes no arguments, so the three shared fields assigned just before
    ''' each call are the only inputs each step has. Every step overwrites errorflag, and x counts
    ''' completed steps, ending at 6 or 12.
    ''' </summary>
    Private Sub BWSendpHSetupData()
        Dim errorflag As Byte
        Dim x As Byte = 0
        DisMeasurementFlag = True
        '**************'send measurement setup for pH********************************
        CommandText = "S0F00=" & dIP(0).ToString("f3", New Globalization.CultureInfo("en-US", False))
        ' The read-back command is the set command with S replaced by G, and CorrectString is that
        ' command followed by "=". Each of the 12 steps follows this pairing.
        GetCommandString = "G0F00"
        CorrectString = "G0F00="
        errorflag = SendParameterNew()
        ' ReportProgress receives the running step count rather than a percentage, so the first
        ' step reports 1 and the sixth reports 6.
        x = x + 1 : BWSendMode.ReportProgress(x)

        CommandText = "S1000=" & dSTC(0).ToString("f3", New Globalization.CultureInfo("en-US", False))
        GetCommandString = "G1000"
        CorrectString = "G1000="
        errorflag = SendParameterNew()
        x = x + 1 : BWSendMode.ReportProgress(x)

        ' Integer settings are sent with plain ToString and no format, so iPHBuffer(0) = 3 gives
        ' "S4200=3".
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

        ' The second-channel block repeats the first with address suffix 01 instead of 00 and
        ' array index 1 instead of 0. Its progress values continue from 7 to 12.
        If constants.iMeterModelNumber = 2 _
            Or constants.iMeterModelNumber = 8 _
                Or constants.iMeterModelNumber = 15 Then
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
        '*********************************************************************************************
    End Sub
#End Region
    ''' <summary>
    ''' Maps 0 to 15 onto one uppercase hex digit by ASCII offset. For 10, 10 + 55 = 65 gives "A"
    ''' and 15 gives "F"; for 9, 9 + 48 = 57 gives "9". Any value above 15 returns an empty string.
    ''' </summary>
    Public Function IntegerToHex(ByRef IntIn As Integer) As String
        If IntIn > 15 Then Return ""

        If IntIn > 9 Then
            IntegerToHex = Chr(IntIn + 55)
        Else
            IntegerToHex = Chr(IntIn + 48)
        End If
    End Function
    ''' <summary>
    ''' Starts reading the measurement setup from the meter. It does nothing when no device is
    ''' detected or when a load or send is already running.
    ''' </summary>
    Private Sub mget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mget.Click
        '==================================================================================================
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        bLoadingAndSending = True
        '=====================================================================
        mget.BackColor = Color.FromArgb(192, 255, 192)
        ' The controls are cleared and the group is repainted right away because the worker fills
        ' them in asynchronously after this handler returns.
        ClearMeasurementControl()
        measurementgroup.Update()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' Uses the same progress maximum as msend_Click, because both operations run on the same
        ' worker.
        NewProgressBar.Maximum = 26
        ' BWID tells the shared worker which operation to run: 1 means get and 0 means send.
        BWID = 1 'signal for Get
        ' RunWorkerAsync throws InvalidOperationException if the worker is still busy. The
        ' bLoadingAndSending check above stops these buttons from starting it a second time.
        BWSendMode.RunWorkerAsync()

        StatusBarPanel1.Text = "Get Measurement Setup"
        '=====================================================================
    End Sub
    ''' <summary>
    ''' Starts sending the measurement setup to the meter, with the same device and busy checks as
    ''' mget_Click.
    ''' </summary>
    Private Sub msend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msend.Click
        '==================================================================================================
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        bLoadingAndSending = True
        '=====================================================================
        msend.BackColor = Color.FromArgb(192, 255, 192)
        ' Update repaints the form so the green button colour shows before the synchronous
        ' validation below runs.
        Update()
        ' The order is required. CheckMeasurementSetupData replaces negative indexes and fills
        ' iSensorType, and GetMeasurementModeandRange then reads those values.
        CheckMeasurementSetupData()
        ' The modes and ranges are computed here on the UI thread before the worker starts, so the
        ' worker sees final values.
        GetMeasurementModeandRange()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 26
        BWID = 0     'signal for Send
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Measurement Setup"
        '=====================================================================
    End Sub
    ''' <summary>
    ''' For each measurement line a to d, this method picks the sensor type of the chosen channel.
    ''' It converts the mode index into a meter mode, using the ISM converter for model numbers 14
    ''' and 15 and ConvertMeasurementaMode for all other models. It then converts the range using
    ''' that mode.
    ''' </summary>
    Public Sub GetMeasurementModeandRange()
        '=================================================
        '=====================================================================
        If constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            ' For lines a and c, any channel index other than 0 uses channel 1's sensor type.
            If achannel.SelectedIndex = 0 Then
                aModeB = ConvertMeasurementaModeISM(CByte(iSensorType(0)), CByte(amode.SelectedIndex))
            Else
                aModeB = ConvertMeasurementaModeISM(CByte(iSensorType(1)), CByte(amode.SelectedIndex))
            End If
        Else 'm300
            If achannel.SelectedIndex = 0 Then
                aModeB = ConvertMeasurementaMode(CByte(iSensorType(0)), CByte(amode.SelectedIndex))
            Else
                aModeB = ConvertMeasurementaMode(CByte(iSensorType(1)), CByte(amode.SelectedIndex))
            End If

        End If
        ' The range conversion uses the mode computed just above, so the mode must always be set
        ' before the range.
        aRangeB = ConvertRangeForMeter(aModeB, arange)
        '=====================================================================
        If constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            ' For lines b and d, channel index 2 maps the mode through bPCCONDacToMeterMode
            ' instead of a sensor type. Any index outside 0 to 2 leaves bModeB unchanged; from
            ' msend_Click, a negative index has already been replaced with 0.
            If bchannel.SelectedIndex = 0 Then
                bModeB = ConvertMeasurementaModeISM(CByte(iSensorType(0)), CByte(bmode.SelectedIndex))
            ElseIf bchannel.SelectedIndex = 1 Then
                bModeB = ConvertMeasurementaModeISM(CByte(iSensorType(1)), CByte(bmode.SelectedIndex))
            ElseIf bchannel.SelectedIndex = 2 Then
                bModeB = bPCCONDacToMeterMode(bmode.SelectedIndex)
            End If
        Else 'm300
            If bchannel.SelectedIndex = 0 Then
                bModeB = ConvertMeasurementaMode(CByte(iSensorType(0)), CByte(bmode.SelectedIndex))
            ElseIf bchannel.SelectedIndex = 1 Then
                bModeB = ConvertMeasurementaMode(CByte(iSensorType(1)), CByte(bmode.SelectedIndex))
            ElseIf bchannel.SelectedIndex = 2 Then
                bModeB = bPCCONDacToMeterMode(bmode.SelectedIndex)
            End If
        End If

        bRangeB = ConvertRangeForMeter(bModeB, brange)
        '=====================================================================
        If constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            If cchannel.SelectedIndex = 0 Then
                cModeB = ConvertMeasurementaModeISM(CByte(iSensorType(0)), CByte(cmode.SelectedIndex))
            Else
                cModeB = ConvertMeasurementaModeISM(CByte(iSensorType(1)), CByte(cmode.SelectedIndex))
            End If
            cRangeB = ConvertRangeForMeter(cModeB, crange)
        Else 'm300
            If cchannel.SelectedIndex = 0 Then
                cModeB = ConvertMeasurementaMode(CByte(iSensorType(0)), CByte(cmode.SelectedIndex))
            Else
                cModeB = ConvertMeasurementaMode(CByte(iSensorType(1)), CByte(cmode.SelectedIndex))
            End If
            cRangeB = ConvertRangeForMeter(cModeB, crange)
        End If

        '=====================================================================
        If constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            ' Follows the same three-way channel choice as line b, and the same unchanged-value
            ' case applies when the index is outside 0 to 2.
            If dchannel.SelectedIndex = 0 Then
                dModeb = ConvertMeasurementaModeISM(CByte(iSensorType(0)), CByte(dmode.SelectedIndex))
            ElseIf dchannel.SelectedIndex = 1 Then
                dModeb = ConvertMeasurementaModeISM(CByte(iSensorType(1)), CByte(dmode.SelectedIndex))
            ElseIf dchannel.SelectedIndex = 2 Then
                dModeb = bPCCONDacToMeterMode(dmode.SelectedIndex)
            End If
        Else 'm300
            If dchannel.SelectedIndex = 0 Then
                dModeb = ConvertMeasurementaMode(CByte(iSensorType(0)), CByte(dmode.SelectedIndex))
            ElseIf dchannel.SelectedIndex = 1 Then
                dModeb = ConvertMeasurementaMode(CByte(iSensorType(1)), CByte(dmode.SelectedIndex))
            ElseIf dchannel.SelectedIndex = 2 Then
                dModeb = bPCCONDacToMeterMode(dmode.SelectedIndex)
            End If
        End If

        dRangeB = ConvertRangeForMeter(dModeb, drange)
    End Sub
    ''' <summary>
    ''' Replaces every unselected (-1) combo box with a default index, and reformats the linear text
    ''' boxes. It then copies the selections into the shared arrays iSensorType,
    ''' iMeasurementOnChannel, iModes, iRanges, iCompMode, dCompLinearValue, iAvgMode and
    ''' iDisplayResolution.
    ''' </summary>
    Private Sub CheckMeasurementSetupData()
        ' to be sure the machine is in sync with the index set
        ' we invoke the code directly
        ' get sensor type
        If chasensortype.SelectedIndex < 0 Then chasensortype.SelectedIndex = 0
        ' Sensor types are resolved first because every mode conversion below indexes iSensorType
        ' by channel.
        iSensorType(0) = GetSensorTypeFormChannelIndex(CSByte(chasensortype.SelectedIndex))
        If chbsensortype.SelectedIndex < 0 Then chbsensortype.SelectedIndex = 0
        iSensorType(1) = GetSensorTypeFormChannelIndex(CSByte(chbsensortype.SelectedIndex))
        If achannel.SelectedIndex < 0 Then achannel.SelectedIndex = 0
        iMeasurementOnChannel(0) = achannel.SelectedIndex
        If bchannel.SelectedIndex < 0 Then bchannel.SelectedIndex = 0
        iMeasurementOnChannel(1) = bchannel.SelectedIndex
        ' Lines c and d default to channel 1, while lines a and b default to channel 0.
        If cchannel.SelectedIndex < 0 Then cchannel.SelectedIndex = 1
        iMeasurementOnChannel(2) = cchannel.SelectedIndex
        If dchannel.SelectedIndex < 0 Then dchannel.SelectedIndex = 1
        iMeasurementOnChannel(3) = dchannel.SelectedIndex

        'get measuremnt mode
        If constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            If amode.SelectedIndex < 0 Then amode.SelectedIndex = 0
            If achannel.SelectedIndex = 0 Then
                If chasensortype.SelectedIndex = -1 Then Exit Sub
                iModes(0) = ConvertMeasurementaModeISM(CByte(iSensorType(0)), CByte(amode.SelectedIndex))
            Else
                If chbsensortype.SelectedIndex = -1 Then Exit Sub
                iModes(0) = ConvertMeasurementaModeISM(CByte(iSensorType(1)), CByte(amode.SelectedIndex))
            End If
        Else 'm300
            If amode.SelectedIndex < 0 Then amode.SelectedIndex = 0
            If achannel.SelectedIndex = 0 Then
                iModes(0) = ConvertMeasurementaMode(CByte(iSensorType(0)), CByte(amode.SelectedIndex))
            Else
                iModes(0) = ConvertMeasurementaMode(CByte(iSensorType(1)), CByte(amode.SelectedIndex))
            End If
        End If

        '=====================================================================
        If constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            If bmode.SelectedIndex < 0 Then bmode.SelectedIndex = 0
            If bchannel.SelectedIndex = 0 Then
                iModes(1) = ConvertMeasurementaModeISM(CByte(iSensorType(0)), CByte(bmode.SelectedIndex))
            ElseIf bchannel.SelectedIndex = 1 Then
                iModes(1) = ConvertMeasurementaModeISM(CByte(iSensorType(1)), CByte(bmode.SelectedIndex))
            Else    'PCCOND
                ' On model numbers 14 and 15, any line b channel other than 0 or 1 maps to 29 plus
                ' the mode index, so index 1 gives 30. On other models, channel 2 goes through
                ' bPCCONDacToMeterMode, and an index outside 0 to 2 leaves iModes(1) unchanged.
                iModes(1) = 29 + bmode.SelectedIndex
            End If

        Else   'm300
            If bmode.SelectedIndex < 0 Then bmode.SelectedIndex = 0
            If bchannel.SelectedIndex = 0 Then
                iModes(1) = ConvertMeasurementaMode(CByte(iSensorType(0)), CByte(bmode.SelectedIndex))
            ElseIf bchannel.SelectedIndex = 1 Then
                iModes(1) = ConvertMeasurementaMode(CByte(iSensorType(1)), CByte(bmode.SelectedIndex))
            ElseIf bchannel.SelectedIndex = 2 Then
                iModes(1) = bPCCONDacToMeterMode(bmode.SelectedIndex)
            End If
        End If

        '=====================================================================

        If constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            If cmode.SelectedIndex < 0 Then cmode.SelectedIndex = 0
            If cchannel.SelectedIndex = 0 Then
                If chasensortype.SelectedIndex = -1 Then Exit Sub
                iModes(2) = ConvertMeasurementaModeISM(CByte(iSensorType(0)), CByte(cmode.SelectedIndex))
            Else
                If chbsensortype.SelectedIndex = -1 Then Exit Sub
                iModes(2) = ConvertMeasurementaModeISM(CByte(iSensorType(1)), CByte(cmode.SelectedIndex))
            End If
        Else 'm300
            If cmode.SelectedIndex < 0 Then cmode.SelectedIndex = 0
            If cchannel.SelectedIndex = 0 Then
                iModes(2) = ConvertMeasurementaMode(CByte(iSensorType(0)), CByte(cmode.SelectedIndex))
            Else
                iModes(2) = ConvertMeasurementaMode(CByte(iSensorType(1)), CByte(cmode.SelectedIndex))
            End If
        End If

        '=====================================================================
        If constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            If dmode.SelectedIndex < 0 Then dmode.SelectedIndex = 0
            If dchannel.SelectedIndex = 0 Then
                iModes(3) = ConvertMeasurementaModeISM(CByte(iSensorType(0)), CByte(dmode.SelectedIndex))
            ElseIf dchannel.SelectedIndex = 1 Then
                iModes(3) = ConvertMeasurementaModeISM(CByte(iSensorType(1)), CByte(dmode.SelectedIndex))
            Else 'PCCON
                ' Follows the same 29 + index rule as line b, so mode index 0 gives 29.
                iModes(3) = 29 + dmode.SelectedIndex
            End If

        Else 'm300
            If dmode.SelectedIndex < 0 Then dmode.SelectedIndex = 0
            If dchannel.SelectedIndex = 0 Then
                iModes(3) = ConvertMeasurementaMode(CByte(iSensorType(0)), CByte(dmode.SelectedIndex))
            ElseIf dchannel.SelectedIndex = 1 Then
                iModes(3) = ConvertMeasurementaMode(CByte(iSensorType(1)), CByte(dmode.SelectedIndex))
            ElseIf dchannel.SelectedIndex = 2 Then
                iModes(3) = bPCCONDacToMeterMode(dmode.SelectedIndex)
            End If
        End If

        '=====================================================================
        If arange.SelectedIndex < 0 Then arange.SelectedIndex = 0
        ' Ranges are converted only after all four modes are final, because each range depends on
        ' its own line's mode.
        iRanges(0) = ConvertRangeForMeter(CByte(iModes(0)), arange)

        If brange.SelectedIndex < 0 Then brange.SelectedIndex = 0
        iRanges(1) = ConvertRangeForMeter(CByte(iModes(1)), brange)

        If crange.SelectedIndex < 0 Then crange.SelectedIndex = 0
        iRanges(2) = ConvertRangeForMeter(CByte(iModes(2)), crange)

        If drange.SelectedIndex < 0 Then drange.SelectedIndex = 0
        iRanges(3) = ConvertRangeForMeter(CByte(iModes(3)), drange)

        '=====================================================================
        If constants.iMeterModelNumber = 2 _
            Or constants.iMeterModelNumber = 1 _
            Or constants.iMeterModelNumber = 8 _
            Or constants.iMeterModelNumber = 7 _
            Or constants.iMeterModelNumber = 0 _
            Or constants.iMeterModelNumber = 6 _
            Or constants.iMeterModelNumber = 14 _
            Or constants.iMeterModelNumber = 15 Then
            ' Compensation and linear values are read only for model numbers 0, 1, 2, 6, 7, 8, 14
            ' and 15. On any other model, iCompMode and dCompLinearValue keep their previous
            ' contents.
            If acomp.SelectedIndex < 0 Then acomp.SelectedIndex = 0
            iCompMode(0) = acomp.SelectedIndex
            If bcomp.SelectedIndex < 0 Then bcomp.SelectedIndex = 0
            iCompMode(1) = bcomp.SelectedIndex
            If ccomp.SelectedIndex < 0 Then ccomp.SelectedIndex = 0
            iCompMode(2) = ccomp.SelectedIndex
            If dcomp.SelectedIndex < 0 Then dcomp.SelectedIndex = 0
            iCompMode(3) = dcomp.SelectedIndex
            If alinear.Text = "" Then alinear.Text = "2.0"
            ' An empty box becomes 2.0. Unparsable text or a value of zero or less throws into the
            ' catch, which stores 2.0. For example, "-1" becomes 2.0 and is shown as "2.00".
            ' Parsing uses the current culture, unlike the en-US formatting used when sending.
            Try 'linear are double
                dCompLinearValue(0) = Convert.ToDouble(alinear.Text)
                If dCompLinearValue(0) <= 0 Then
                    Throw New Exception
                End If
            Catch ex As Exception 'default value to 2.0
                dCompLinearValue(0) = 2.0
            End Try
            ' The box shows two decimals while the stored value is not rounded, so "3.456" is
            ' stored as 3.456 but displays as "3.46".
            alinear.Text = dCompLinearValue(0).ToString("f2")
            If blinear.Text = "" Then blinear.Text = "2.0"
            Try 'linear are double
                dCompLinearValue(1) = Convert.ToDouble(blinear.Text)
                If dCompLinearValue(1) <= 0 Then
                    Throw New Exception
                End If
            Catch ex As Exception 'default value to 2.0
                dCompLinearValue(1) = 2.0
            End Try
            blinear.Text = dCompLinearValue(1).ToString("f2")
            If clinear.Text = "" Then clinear.Text = "2.0"
            Try 'linear are double
                dCompLinearValue(2) = Convert.ToDouble(clinear.Text)
                If dCompLinearValue(2) <= 0 Then
                    Throw New Exception
                End If
            Catch ex As Exception 'default value to 2.0
                dCompLinearValue(2) = 2.0
            End Try
            clinear.Text = dCompLinearValue(2).ToString("f2")
            If dlinear.Text = "" Then dlinear.Text = "2.0"
            Try 'linear are double
                dCompLinearValue(3) = Convert.ToDouble(dlinear.Text)
                If dCompLinearValue(3) <= 0 Then
                    Throw New Exception
                End If
            Catch ex As Exception 'default value to 2.0
                dCompLinearValue(3) = 2.0
            End Try
            dlinear.Text = dCompLinearValue(3).ToString("f2")
        End If
        '======================================================================
        If aaverage.SelectedIndex < 0 Then aaverage.SelectedIndex = 4
        ' Averaging defaults to index 4 on all four lines.
        iAvgMode(0) = aaverage.SelectedIndex
        If baverage.SelectedIndex < 0 Then baverage.SelectedIndex = 4
        iAvgMode(1) = baverage.SelectedIndex
        If caverage.SelectedIndex < 0 Then caverage.SelectedIndex = 4
        iAvgMode(2) = caverage.SelectedIndex
        If daverage.SelectedIndex < 0 Then daverage.SelectedIndex = 4
        iAvgMode(3) = daverage.SelectedIndex
        '======================================================================
        If line1resolution.SelectedIndex < 0 Then line1resolution.SelectedIndex = 2
        ' Display resolution defaults alternate by line: 2, 1, 2, 1.
        iDisplayResolution(0) = CByte(line1resolution.SelectedIndex)
        If line2resolution.SelectedIndex < 0 Then line2resolution.SelectedIndex = 1
        iDisplayResolution(1) = CByte(line2resolution.SelectedIndex)
        If line3resolution.SelectedIndex < 0 Then line3resolution.SelectedIndex = 2
        iDisplayResolution(2) = CByte(line3resolution.SelectedIndex)
        If line4resolution.SelectedIndex < 0 Then line4resolution.SelectedIndex = 1
        iDisplayResolution(3) = CByte(line4resolution.SelectedIndex)
        '======================================================================

    End Sub
    ''' <summary>
    ''' The manual temperature input for line a is enabled only when source index 5 is selected;
    ''' every other index disables it.
    ''' </summary>
    Private Sub atempsource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles atempsource.SelectedIndexChanged
        If atempsource.SelectedIndex = 5 Then
            atemp.Enabled = True
        Else
            atemp.Enabled = False
        End If
    End Sub
    Private Sub btempsource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btempsource.SelectedIndexChanged
        If btempsource.SelectedIndex = 5 Then
            btemp.Enabled = True
        Else
            btemp.Enabled = False
        End If
    End Sub

    Private Sub acomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles acomp.SelectedIndexChanged
        ' The linear coefficient box is enabled only for compensation index 4 or 11, and only
        ' while the combo itself is enabled. CheckMeasurementSetupData still reads the box whether
        ' or not it is enabled.
        If (acomp.SelectedIndex = 4 Or acomp.SelectedIndex = 11) AndAlso acomp.Enabled = True Then
            alinear.Enabled = True
        Else
            alinear.Enabled = False
        End If
    End Sub
    Private Sub bcomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcomp.SelectedIndexChanged
        ' Follows the same rule as line a, applied to bcomp and blinear.
        If (bcomp.SelectedIndex = 4 Or bcomp.SelectedIndex = 11) AndAlso bcomp.Enabled = True Then
            blinear.Enabled = True
        Else
            blinear.Enabled = False
        End If
    End Sub
    Private Sub ccomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccomp.SelectedIndexChanged
        ' Follows the same rule as line a, applied to ccomp and clinear.
        If (ccomp.SelectedIndex = 4 Or ccomp.SelectedIndex = 11) AndAlso ccomp.Enabled = True Then
            clinear.Enabled = True
        Else
            clinear.Enabled = False
        End If
    End Sub
    Private Sub dcomp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcomp.SelectedIndexChanged
        ' Follows the same rule as line a, applied to dcomp and dlinear.
        If (dcomp.SelectedIndex = 4 Or dcomp.SelectedIndex = 11) AndAlso dcomp.Enabled = True Then
            dlinear.Enabled = True
        Else
            dlinear.Enabled = False
        End If
    End Sub
End Class
