Option Strict Off
Option Explicit On

Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region "New"

    ''' <summary>
    ''' Builds the controls, gives every data array its slots (the MAX_* bounds above, or the
    ''' indices their users reach) and fills the conversion tables.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' ReDim takes the last index, not a count, so each array sized with 1 has two slots, 0 and
        ' 1, and each sized with a MAX_* bound has that bound plus one. Without Preserve, every
        ' array starts at zero, False or Nothing, and no device value is loaded yet.
        ReDim iSensorConnected(1)
        ReDim iSensorType(MAX_CHANNELS)
        ReDim iModes(MAX_MEASUREMENT)
        ReDim iRanges(MAX_MEASUREMENT)
        ' The setpoint arrays share one index per setpoint, so signal, type, both values, unit,
        ' over-range flag and relay of setpoint k are all read at index k.
        ReDim iSpSignal(MAX_SETPOINTS)
        ReDim iSpType(MAX_SETPOINTS)
        ReDim dSpValue(MAX_SETPOINTS)
        ReDim dSpValue_2(MAX_SETPOINTS)
        ReDim iSpUnit(MAX_SETPOINTS)
        ReDim bSpIgnorOver(MAX_SETPOINTS)
        ReDim iSpRelay(MAX_SETPOINTS)
        ' The relay arrays are indexed by relay number in the same way, so delay, hysteresis,
        ' hold, flags and normal state of one relay sit at one index.
        ReDim iRDelay(MAX_RELAYS)
        ReDim iRHyster(MAX_RELAYS)
        ReDim iRelayHold(MAX_RELAYS)
        ReDim iRHysterFlag(MAX_RELAYS)
        ReDim iRHysterDecimal(MAX_RELAYS)
        ReDim iRNormal(MAX_RELAYS)
        ' The cell constants are the only arrays here bounded by MAX_CELL_CONST rather than by
        ' channel, measurement, setpoint, relay or output count.
        ReDim dCellConstants(MAX_CELL_CONST)
        ReDim dMeterCal(MAX_CHANNELS)
        ReDim dMeterCalLowRange(MAX_CHANNELS)
        ReDim iAvgMode(MAX_MEASUREMENT)
        ReDim iCompMode(MAX_CHANNELS)
        ReDim dManTemp(1)
        ReDim bManTempState(1)
        ' The analog output arrays share one index per output, so signal, limits, units, error,
        ' type, range, decade, hold and calibration of output k sit at index k.
        ReDim iAoutSignal(MAX_ANALOG_OUTS)
        ReDim dAoutMin(MAX_ANALOG_OUTS)
        ReDim dAoutMax(MAX_ANALOG_OUTS)
        ReDim dAoutMid(MAX_ANALOG_OUTS)
        ReDim dAoutHoldOnFixedValue(MAX_ANALOG_OUTS)
        ReDim iAoutUnit(MAX_ANALOG_OUTS)
        ReDim dAoutMin_1(MAX_ANALOG_OUTS)
        ReDim dAoutMax_1(MAX_ANALOG_OUTS)
        ReDim bAoutErr(MAX_ANALOG_OUTS)
        ReDim bAoutType(MAX_ANALOG_OUTS)
        ReDim bAoutRange(MAX_ANALOG_OUTS)
        ReDim bAoutDecade(MAX_ANALOG_OUTS)
        ReDim bAoutHoldType(MAX_ANALOG_OUTS)
        ReDim dCompLinearValue(MAX_CHANNELS)
        ReDim dAoutCalOffset(MAX_ANALOG_OUTS)
        ReDim dAoutCalSlope(MAX_ANALOG_OUTS)
        ReDim dCellMultiplier(MAX_CHANNELS)
        ReDim dCellAdder(MAX_CHANNELS)
        ReDim dCellTempMultipliter(1)
        ReDim dCellTempAdder(1)
        ReDim iMeasurementOnChannel(MAX_CHANNELS)
        ReDim iDisplayOnMeasurement(MAX_MEASUREMENT)
        ReDim iDisplayResolution(MAX_MEASUREMENT)
        ReDim dIP(1)
        ReDim dSTC(1)
        ReDim dSalinity(1)
        ReDim dHumidity(1)
        ReDim iPHBuffer(1)
        ReDim iPHDrift(1)
        ReDim iPHManualTState(1)
        ReDim dIPManualTemp(1)
        ReDim dAtmPressure(1)
        ReDim dProPressure(1)
        ReDim iAtmUnit(1)
        ReDim iProUnit(1)
        ReDim dPipeID(MAX_CHANNELS)
        ReDim dPipeIDUnit(MAX_CHANNELS)
        ReDim bExtReset(MAX_CHANNELS)
        ReDim bExtResetType(MAX_CHANNELS)
        ' Each channel holds six K/F pairs, dFlowK1/dFlowF1 through dFlowK6/dFlowF6, each array
        ' indexed by channel.
        ReDim dFlowK1(MAX_CHANNELS)
        ReDim dFlowF1(MAX_CHANNELS)
        ReDim dFlowK2(MAX_CHANNELS)
        ReDim dFlowF2(MAX_CHANNELS)
        ReDim dFlowK3(MAX_CHANNELS)
        ReDim dFlowF3(MAX_CHANNELS)
        ReDim dFlowK4(MAX_CHANNELS)
        ReDim dFlowF4(MAX_CHANNELS)
        ReDim dFlowK5(MAX_CHANNELS)
        ReDim dFlowF5(MAX_CHANNELS)
        ReDim dFlowK6(MAX_CHANNELS)
        ReDim dFlowF6(MAX_CHANNELS)
        ReDim dFlowType2M(MAX_CHANNELS)
        ' The error flags, newMeasurement and bRelayStatus begin False for every index until the
        ' device reports otherwise.
        ReDim measurementSPError(MAX_SETPOINTS)
        ReDim spErrorFlag(MAX_SETPOINTS)
        ReDim errorFlag(MAX_MEASUREMENT)
        ReDim newMeasurement(MAX_MEASUREMENT)
        ReDim bRelayStatus(MAX_RELAYS)

        ' Called last in the constructor, after InitializeComponent and after every array above
        ' has its slots.
        FillConversionTables()
    End Sub

#End Region

#Region "BWSendMode"

    ''' <summary>
    ''' BackgroundWorker raises ProgressChanged on the thread that started it, so the form's
    ''' progress bar can be set here directly.
    ''' </summary>
    Private Sub BWSendMode_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BWSendMode.ProgressChanged
        ' A Value outside Minimum..Maximum throws, so each starter sets Maximum to the step count
        ' its job reports.
        NewProgressBar.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' BWID tells which job finished. While getOrsendALL is set, each case starts the next section,
    ''' so a send or get of everything runs as one chain: channel, pH (models 2, 3, 8, 9, 14, 15),
    ''' DO (models 2, 8, 12, 14, 15), measurement, alarm, display, analog output, setpoint, relay,
    ''' system and hold. Models 4 and 5 start with the flow channel, K/F, mode/range, alarm and
    ''' display sections instead, then go on from analog output. A hold or PID get goes on to read
    ''' the calibration data as job 26.
    ''' </summary>
    Private Sub BWSendMode_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWSendMode.RunWorkerCompleted

        ' Cleared before any chained handler below runs, so the next section is not refused as
        ' busy.
        bLoadingAndSending = False

        ' For jobs 0 to 25, an even BWID is a send and the next odd one is its get. The flow jobs
        ' 29 to 38 do not follow that pattern. Each case first turns its green button back to the
        ' system Control color.
        Select Case (BWID)

            ' Send chain after the channel section. Model 12 skips pH and goes to DO. Models
            ' outside both lists go straight to measurement, for example model 1 goes from channel
            ' to measurement.
            Case 4
                channel_send.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    Select Case iMeterModelNumber
                        Case 2, 3, 8, 9, 14, 15
                            ' The click handler is called directly, so its own guards run again.
                            ' bLoadingAndSending was cleared above, and the worker is no longer
                            ' busy when RunWorkerCompleted is raised, so RunWorkerAsync can start
                            ' the next job.
                            phsend_Click(phsend, New System.EventArgs)
                        Case 12
                            dosend_Click(dosend, New System.EventArgs)
                        Case Else
                            msend_Click(msend, New System.EventArgs)
                    End Select
                End If
            Case 5
                channel_get.BackColor = System.Drawing.SystemColors.Control
                ' The worker has filled the arrays, and DisplayChannelSetup copies them into the
                ' controls before the next get starts.
                DisplayChannelSetup()
                If (getOrsendALL = True) Then
                    Select Case iMeterModelNumber
                        Case 2, 3, 8, 9, 14, 15
                            phget_Click(phget, New System.EventArgs)
                        Case 12
                            doget_Click(doget, New System.EventArgs)
                        Case Else
                            mget_Click(mget, New System.EventArgs)
                    End Select
                End If
            Case 6
                phsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    Select Case iMeterModelNumber
                        ' After pH, only models 2, 8, 14 and 15 go on to DO. Models 3 and 9 go
                        ' straight to measurement.
                        Case 2, 8, 14, 15
                            dosend_Click(dosend, New System.EventArgs)
                        Case Else
                            msend_Click(msend, New System.EventArgs)
                    End Select
                End If
            Case 7
                phget.BackColor = System.Drawing.SystemColors.Control
                DisplayPHSetup()
                If (getOrsendALL = True) Then
                    Select Case iMeterModelNumber
                        Case 2, 8, 14, 15
                            doget_Click(doget, New System.EventArgs)
                        Case Else
                            mget_Click(mget, New System.EventArgs)
                    End Select
                End If
            Case 8
                dosend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    ' DO is always followed by measurement, whichever model started the chain.
                    msend_Click(msend, New System.EventArgs)
                End If
            Case 9
                doget.BackColor = System.Drawing.SystemColors.Control
                DisplayDOSetup()
                If (getOrsendALL = True) Then
                    mget_Click(mget, New System.EventArgs)
                End If
            ' Job 0 (measurement send) leads to job 10 (alarm send), and job 1 (measurement get)
            ' leads to job 11 (alarm get).
            Case 0
                msend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    alarmsend_Click(alarmsend, New System.EventArgs)
                End If
            Case 1
                mget.BackColor = System.Drawing.SystemColors.Control
                DisplayMeasurementSetup()
                If (getOrsendALL = True) Then
                    alarmget_Click(alarmget, New System.EventArgs)
                End If
            Case 10
                alarmsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    dispsend_Click(dispsend, New System.EventArgs)
                End If
            Case 11
                alarmget.BackColor = System.Drawing.SystemColors.Control
                DisplayAlarmCleanSetup()
                If (getOrsendALL = True) Then
                    dispget_Click(dispget, New System.EventArgs)
                End If
            ' The display section leads to analog output. Flow models reach the same aoutsend and
            ' aoutget from jobs 37 and 32, so both chains share every section from here on.
            Case 12
                dispsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    aoutsend_Click(aoutsend, New System.EventArgs)
                End If
            Case 13
                dispget.BackColor = System.Drawing.SystemColors.Control
                DisplayDisplaySetup()
                If (getOrsendALL = True) Then
                    aoutget_Click(aoutget, New System.EventArgs)
                End If
            ' From here the chain does not follow the number order. Analog output 14 goes to
            ' setpoint 18, then relay 16, then system 20, then hold 22.
            Case 14
                aoutsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    SPSend_Click(SPSend, New System.EventArgs)
                End If
            Case 15
                aoutget.BackColor = System.Drawing.SystemColors.Control
                DisplayAnalogSetup()
                If (getOrsendALL = True) Then
                    SPGet_Click(SPGet, New System.EventArgs)
                End If
            Case 18
                SPSend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    relaysend_Click(relaysend, New System.EventArgs)
                End If
            Case 19
                SPGet.BackColor = System.Drawing.SystemColors.Control
                DisplaySetpointSetup()
                If (getOrsendALL = True) Then
                    relayget_Click(relayget, New System.EventArgs)
                End If
            Case 16
                relaysend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    syssend_Click(syssend, New System.EventArgs)
                End If
            Case 17
                relayget.BackColor = System.Drawing.SystemColors.Control
                DisplayRelaySetup()
                If (getOrsendALL = True) Then
                    sysget_Click(sysget, New System.EventArgs)
                End If
            Case 20
                syssend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    holdsend_Click(holdsend, New System.EventArgs)
                End If
            Case 21
                sysget.BackColor = System.Drawing.SystemColors.Control
                DisplaySystemSetup()
                If (getOrsendALL = True) Then
                    holdget_Click(holdget, New System.EventArgs)
                End If
            ' Hold send ends a send chain. Clearing getOrsendALL lets the reset at the bottom run,
            ' and no PID send is chained.
            Case 22
                holdsend.BackColor = System.Drawing.SystemColors.Control
                getOrsendALL = False
                NewProgressBar.Visible = False
            ' Hold get (23) and PID get (25) do not end the sequence. Either one starts
            ' calibration job 26 on the same worker, and getOrsendALL keeps its value until job 26
            ' completes.
            Case 23, 25
                If BWID = 23 Then
                    holdget.BackColor = System.Drawing.SystemColors.Control
                    DisplayHoldSetup()
                Else
                    pidget.BackColor = System.Drawing.SystemColors.Control
                    DisplayPIDSetup()
                End If
                ' The calibration read uses its own scale of 60 steps. The worker is busy again,
                ' so the flag is raised and the reset below is skipped.
                NewProgressBar.Maximum = 60
                NewProgressBar.Value = 0
                NewProgressBar.Visible = True
                BWID = 26
                bLoadingAndSending = True
                BWSendMode.RunWorkerAsync()
                StatusBarPanel1.Text = "Get Calibration Setup"
                ' Leaving here skips the bottom reset. Otherwise, after a single hold or PID get
                ' with getOrsendALL False, that reset would clear bLoadingAndSending and hide the
                ' bar while job 26 still runs.
                Exit Sub
            Case 24
                pidsend.BackColor = System.Drawing.SystemColors.Control
            Case 26
                ' Models 14 and 15 show their calibration data through the ISM routine, and every
                ' other model uses DisplayMeterCalibrationData.
                If iMeterModelNumber = 14 Or iMeterModelNumber = 15 Then
                    DisplayISMMeterCalibrationData()
                Else
                    DisplayMeterCalibrationData()
                End If
                ' Job 26 ends a get chain. Clearing the flag lets the reset below run.
                getOrsendALL = False
                NewProgressBar.Visible = False
            ' Job 27 is a status poll. When tab index 7 is selected its result goes to the flow
            ' measurement view, and otherwise to the meter status view.
            Case 27
                If TabC300.SelectedIndex = 7 Then
                    DisplapFlowMeasurements()
                Else
                    DisplayMeterStatus()
                End If
                ' SystemTimer_Elapsed stopped the timer before this poll; the next tick is due now.
                SystemTimer.Enabled = True
            Case 28
                ' Job 28 is followed by Dataloging on the UI thread.
                Dataloging()
            ' Flow send chain: channel 34, K/F 35, mode/range 36, alarm 38, display 37, then
            ' analog output 14, which joins the main chain.
            Case 34
                fchannelsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    kfsend_Click(kfsend, New System.EventArgs)
                End If
            Case 29
                ' Flow get chain: channel 29, K/F 30, mode/range 31, alarm 33, display 32, then
                ' analog output 15.
                fchannelget.BackColor = System.Drawing.SystemColors.Control
                DisplayFlowMeterChannelSetup()
                If (getOrsendALL = True) Then
                    kfget_Click(kfget, New System.EventArgs)
                End If
            Case 35
                kfsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    fmoderangesend_Click(fmoderangesend, New System.EventArgs)
                End If
            Case 30
                kfget.BackColor = System.Drawing.SystemColors.Control
                DisplayFlowMeterKFSetup()
                If (getOrsendALL = True) Then
                    fmoderangeget_Click(fmoderangeget, New System.EventArgs)
                End If
            Case 36
                fmoderangesend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    falarmsend_Click(falarmsend, New System.EventArgs)
                End If
            Case 31
                fmoderangeget.BackColor = System.Drawing.SystemColors.Control
                DisplayFlowMeasurementSetup()
                If (getOrsendALL = True) Then
                    falarmget_Click(falarmget, New System.EventArgs)
                End If
            Case 38
                falarmsend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    fdisplaysend_Click(fdisplaysend, New System.EventArgs)
                End If
            Case 33
                falarmget.BackColor = System.Drawing.SystemColors.Control
                ' The flow alarm get shows its data through the same DisplayAlarmCleanSetup as
                ' alarm job 11.
                DisplayAlarmCleanSetup()
                If (getOrsendALL = True) Then
                    fdisplayget_Click(fdisplayget, New System.EventArgs)
                End If
            Case 37
                fdisplaysend.BackColor = System.Drawing.SystemColors.Control
                If (getOrsendALL = True) Then
                    aoutsend_Click(aoutsend, New System.EventArgs)
                End If
            Case 32
                fdisplayget.BackColor = System.Drawing.SystemColors.Control
                DisplayFlowDisplaySetup()
                If (getOrsendALL = True) Then
                    aoutget_Click(aoutget, New System.EventArgs)
                End If
        End Select

        ' Runs after every job outside a full chain and resets the busy flag, status text and
        ' progress bar.
        If getOrsendALL = False Then
            ' Sleep blocks the UI thread for 30 ms before the bar is zeroed and hidden.
            bLoadingAndSending = False
            StatusBarPanel1.Text = ""
            System.Threading.Thread.Sleep(30)
            NewProgressBar.Value = 0
            NewProgressBar.Visible = False
        End If

    End Sub

#End Region

#Region "Section buttons"

    ''' <summary>
    ''' The device check comes first, then the busy check, and the flag is raised before any work,
    ''' so a second click or a chained call is refused until RunWorkerCompleted clears it.
    ''' CheckRelaySetupData runs on the UI thread before the worker starts.
    ''' </summary>
    Private Sub relaysend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles relaysend.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        bLoadingAndSending = True
        ' The light green marks the section as in progress, and the matching case in
        ' RunWorkerCompleted sets it back to Control.
        relaysend.BackColor = Color.FromArgb(192, 255, 192)
        CheckRelaySetupData()

        NewProgressBar.Visible = True
        ' Four settings per relay: 4 relays, or 6 on models 1, 2, 7, 8 and 15, as in
        ' BWSendRelaySetupData and BWLoadRelaySetup.
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
            ' For example, model 7 has 6 relays times 4 settings, which gives a Maximum of 24.
            ' Model 3 has 4 relays times 4, which gives 16.
            NewProgressBar.Maximum = 24
        Else
            NewProgressBar.Maximum = 16
        End If
        NewProgressBar.Value = 0
        BWID = 16
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Relay Setup"
    End Sub

    Private Sub relayget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles relayget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        relayget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ' The relay controls are emptied before the worker starts. DisplayRelaySetup refills them
        ' when job 17 completes.
        ClearRelayControl()
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
            NewProgressBar.Maximum = 24
        Else
            NewProgressBar.Maximum = 16
        End If
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        BWID = 17
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Relay Setup"
    End Sub

    Private Sub aoutsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aoutsend.Click
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        bLoadingAndSending = True

        aoutsend.BackColor = Color.FromArgb(192, 255, 192)
        ' Update repaints at once, so the green color shows before CheckAnalogSetupData and the
        ' start of the worker hold the UI thread.
        Me.Update()

        CheckAnalogSetupData()

        NewProgressBar.Visible = True
        ' Ten settings per output: 4 outputs on models 5, 1, 2, 7, 8 and 15, otherwise 2.
        If (iMeterModelNumber = 5 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15) Then
            NewProgressBar.Maximum = 40
        Else
            NewProgressBar.Maximum = 20
        End If
        NewProgressBar.Value = 0
        BWID = 14
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Analog Output Setup"
    End Sub

    Private Sub aoutget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aoutget.Click
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub
        aoutget.BackColor = Color.FromArgb(192, 255, 192)

        bLoadingAndSending = True

        ClearAnalogControl()

        NewProgressBar.Visible = True
        If (iMeterModelNumber = 5 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15) Then
            ' Only the four-output models also clear the controls of outputs 3 and 4.
            ClearAnalog34Control()
            NewProgressBar.Maximum = 40
        Else
            NewProgressBar.Maximum = 20
        End If
        NewProgressBar.Value = 0
        BWID = 15
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Analog Output Setup"
    End Sub

    Private Sub falarmsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles falarmsend.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        bLoadingAndSending = True
        falarmsend.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        CheckAlarmCleanSetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' Alarm relay, power failure and software failure.
        NewProgressBar.Maximum = 3
        ' Completion of job 38 chains to the flow display send while a full send runs.
        BWID = 38
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Alarm Setup"
    End Sub

    Private Sub falarmget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles falarmget.Click
        If MyDeviceDetected = False Then Exit Sub
        If bLoadingAndSending = True Then Exit Sub
        falarmget.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ClearAlarmCleanHoldControl()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 3
        ' Completion of job 33 shows the alarm data and chains to the flow display get while a
        ' full get runs.
        BWID = 33
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Alarm Setup"
    End Sub

#End Region

#Region "C300_Form_control"

    Private Sub C300_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The exit prompt appears only when an M300 was identified; otherwise the form closes
        ' without asking.
        If bIsM300 = True Then
            ' The prompt appears on every close path that raises FormClosing, for example the
            ' title bar close button.
            Dim result As Integer = MessageBox.Show("DO NOT FORGET TO SAVE THE CONFIGURATION!" & Chr(13) & "Are you sure you want to exit?", "SAVE TRANSMITTER CONFIGURATION", _
                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If result = DialogResult.OK Then
                ' CancelAsync only asks the worker to stop. The close continues without waiting
                ' for the worker to end.
                If BWSendMode.IsBusy Then
                    BWSendMode.CancelAsync()
                End If
            Else
                ' Setting Cancel keeps the form open, so FormClosed is not raised and Shutdown
                ' does not run.
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs only after a close that was not cancelled in C300_FormClosing.
    ''' </summary>
    Private Sub C300_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closes the device handles, then ends the whole application, not just this form.
        Shutdown()
        System.Windows.Forms.Application.Exit()
    End Sub

#End Region

#Region "Print"

    Private Sub butPrintCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintCal.Click

        ' Printing is refused while a transfer runs. sMeterCal is rebuilt by CreateMeterCalString
        ' before each preview.
        If BWSendMode.IsBusy Then Exit Sub
        If bLoadingAndSending Then
            MsgBox("Transmitter is busy. Please wait.")
            Exit Sub
        End If

        Try
            ' Any exception from building the text or from the preview dialog lands in the Catch
            ' below and is reported, and the form stays usable.
            CreateMeterCalString()
            PPreviewDialog1.Document = PrintDocument2
            PPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox("The printing operation failed" & Chr(13) & Chr(10) & ex.Message)
        End Try

    End Sub

    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage

        Dim MyLeftMargin As Integer
        Dim MyTopMargin As Integer
        ' The print font is taken from the acellm control, so it changes with that control's font.
        Dim Printfont As System.Drawing.Font = acellm.Font

        Try

            ' The margins come from DefaultPageSettings in hundredths of an inch. With the default
            ' margins of 100, the text starts one inch from the left and top edges.
            With PrintDocument2.DefaultPageSettings.Margins
                MyLeftMargin = .Left
                MyTopMargin = .Top
            End With

            ' The whole text is drawn once at the top-left margin on a single page; lines beyond
            ' the page bottom are cut off.
            e.Graphics.DrawString(sMeterCal, Printfont, System.Drawing.Brushes.Black, MyLeftMargin, MyTopMargin)
            ' With HasMorePages False, the preview ends after this single page.
            e.HasMorePages = False

        Catch ex As Exception
            MsgBox("The printing operation failed" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

#End Region

#Region "Service"

    ''' <summary>
    ''' Nothing starts while the worker runs.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If BWSendMode.IsBusy Then Exit Sub
        ' Starts the IExplore process with a fixed web page as its argument.
        System.Diagnostics.Process.Start("IExplore", "http://www.vendor.example/pro")
    End Sub

    Private Sub ButSendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSendCommand.Click

        ' sTextFromKeyBoard holds what messages_KeyPress has collected since the last send, and an
        ' empty buffer sends nothing.
        If BWSendMode.IsBusy Then Exit Sub
        If MyDeviceDetected = False Then Exit Sub
        If sTextFromKeyBoard = "" Then
            Exit Sub
        End If

        ' Only commands starting with A, D, F, G, O, R, S or Y are sent; others are reported and
        ' the typed text is discarded.
        If (sTextFromKeyBoard(0) <> "A") AndAlso (sTextFromKeyBoard(0) <> "D") AndAlso (sTextFromKeyBoard(0) <> "F") AndAlso (sTextFromKeyBoard(0) <> "G") AndAlso _
        (sTextFromKeyBoard(0) <> "O") AndAlso (sTextFromKeyBoard(0) <> "R") AndAlso (sTextFromKeyBoard(0) <> "S") AndAlso (sTextFromKeyBoard(0) <> "Y") Then

            messages.Text = messages.Text & "Invalid Command" & Chr(13) & Chr(10)
            sTextFromKeyBoard = ""
            Exit Sub
        End If
        Try

            ' The button is disabled during the exchange so a second click cannot overlap the
            ' write and read.
            ButSendCommand.Enabled = False
            ' SendandReadNew takes its command from CommandText. Its reply is shown from
            ' sLastString on a new line, and the box scrolls to the end.
            CommandText = sTextFromKeyBoard
            SendandReadNew()

            messages.AppendText(Chr(13) & Chr(10) & sLastString)
            messages.ScrollToCaret()
            ' The buffer is emptied after a send, so the next command starts fresh, but the typed
            ' text stays visible in the messages box.
            sTextFromKeyBoard = ""
            ButSendCommand.Enabled = True

        Catch ex As Exception

            ' On an exception the error goes to HandleException with the form's name, and the
            ' lines after SendandReadNew do not run.
            HandleException(Me.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Every other key, printable or not, is appended in the order it was typed, whatever the caret
    ''' position in the box.
    ''' </summary>
    Private Sub messages_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles messages.KeyPress
        ' Enter is not added to the buffer, so the sent command never ends with a carriage return.
        If (e.KeyChar = Chr(13)) Then
        Else
            sTextFromKeyBoard = sTextFromKeyBoard & e.KeyChar
        End If
    End Sub

    ''' <summary>
    ''' Resets the total flow of one channel after a confirmation, in the form of the other resets
    ''' (R*C, R*A, R*S) with the channel number: R*1 to R*4.
    ''' </summary>
    Private Sub ButChFlowReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCh1FlowReset.Click, ButCh2FlowReset.Click, ButCh3FlowReset.Click, ButCh4FlowReset.Click
        Dim BufferReady As Byte
        ' The position of the sender in the array gives the channel. For example, ButCh3FlowReset
        ' is at index 2, so n is 3 and the command is "R*3". Only these four buttons are wired to
        ' this handler, so n stays between 1 and 4.
        Dim n As Integer = Array.IndexOf(New Object() {ButCh1FlowReset, ButCh2FlowReset, ButCh3FlowReset, ButCh4FlowReset}, sender) + 1

        ' The reset is refused while the worker runs, while no device is detected, or between
        ' chained jobs.
        If BWSendMode.IsBusy Then Exit Sub
        If Not MyDeviceDetected Then Exit Sub
        If bLoadingAndSending Then Exit Sub

        If MessageBox.Show("Do you want to reset the total flow of channel " & n & "?", "Reset Total Flow", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            CommandText = "R*" & n
            ' CommandText and CorrectString are both set before SendParameterNew is called for
            ' this reset.
            CorrectString = "OK"
            BufferReady = SendParameterNew()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Both lists are rebuilt from scratch, which drops any earlier selection. Mode 0 offers relays
    ''' 1 or 3 and 2 or 4, mode 1 only 3 and 4, and any other index leaves both lists empty.
    ''' </summary>
    Private Sub relaymode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles relaymode.SelectedIndexChanged
        ' Both lists are cleared first, so a mode change never leaves relays from the previous
        ' mode in them.
        firstrelay.Items.Clear()
        secondrelay.Items.Clear()
        Select Case relaymode.SelectedIndex
            Case 0
                ' The single space at index 0 gives each list a blank choice ahead of the relay
                ' numbers.
                firstrelay.Items.AddRange(New Object() {" ", "1", "3"})
                secondrelay.Items.AddRange(New Object() {" ", "2", "4"})
            Case 1
                firstrelay.Items.AddRange(New Object() {" ", "3"})
                secondrelay.Items.AddRange(New Object() {" ", "4"})
        End Select

    End Sub

End Class
