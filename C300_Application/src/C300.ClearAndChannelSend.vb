' Resets the form's configuration controls group by group and runs the channel setup exchange with
' the instrument. Each Clear routine empties text boxes and either deselects combo boxes or moves
' them to their first entry, and ClearControl calls them all in one pass. The Send and Get buttons
' for channel setup refuse to start when no device is detected or when bLoadingAndSending shows
' that another exchange is running. Send first copies the channel fields into the shared arrays
' through CheckChannelSetupData. Both buttons then store an operation code in BWID and start the
' BWSendMode worker. BWSendChannelSetupData writes those arrays to the instrument one parameter at
' a time, and CheckpHSetupData normalises the pH fields the same way.
Partial Public Class C300
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Covers setpoints 1 to 8. The signal (sig) and r combo boxes go back to their first entry.
    ''' The tp, error and unit combo boxes are left with no selection, and the value text boxes are
    ''' emptied.
    ''' </summary>
    Private Sub ClearSetpointControl()
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        sp1sig.SelectedIndex = 0
        sp2sig.SelectedIndex = 0
        sp3sig.SelectedIndex = 0
        sp4sig.SelectedIndex = 0
        sp1tp.SelectedIndex = -1
        sp2tp.SelectedIndex = -1
        sp3tp.SelectedIndex = -1
        sp4tp.SelectedIndex = -1
        sp1r.SelectedIndex = 0
        sp2r.SelectedIndex = 0
        sp3r.SelectedIndex = 0
        sp4r.SelectedIndex = 0
        sp1error.SelectedIndex = -1
        sp2error.SelectedIndex = -1
        sp3error.SelectedIndex = -1
        sp4error.SelectedIndex = -1
        sp1v.Text = ""
        sp2v.Text = ""
        sp3v.Text = ""
        sp4v.Text = ""
        sp1v2.Text = ""
        sp2v2.Text = ""
        sp3v2.Text = ""
        sp4v2.Text = ""
        sp1_unit.SelectedIndex = -1
        sp2_unit.SelectedIndex = -1
        sp3_unit.SelectedIndex = -1
        sp4_unit.SelectedIndex = -1

        ' Second bank, setpoints 5 to 8, reset with the same pattern as setpoints 1 to 4 above.
        sp5sig.SelectedIndex = 0
        sp6sig.SelectedIndex = 0
        sp7sig.SelectedIndex = 0
        sp8sig.SelectedIndex = 0
        sp5tp.SelectedIndex = -1
        sp6tp.SelectedIndex = -1
        sp7tp.SelectedIndex = -1
        sp8tp.SelectedIndex = -1
        sp5r.SelectedIndex = 0
        sp6r.SelectedIndex = 0
        sp7r.SelectedIndex = 0
        sp8r.SelectedIndex = 0
        sp5error.SelectedIndex = -1
        sp6error.SelectedIndex = -1
        sp7error.SelectedIndex = -1
        sp8error.SelectedIndex = -1
        sp5v.Text = ""
        sp6v.Text = ""
        sp7v.Text = ""
        sp8v.Text = ""
        sp5v2.Text = ""
        sp6v2.Text = ""
        sp7v2.Text = ""
        sp8v2.Text = ""
        sp5_unit.SelectedIndex = -1
        sp6_unit.SelectedIndex = -1
        sp7_unit.SelectedIndex = -1
        sp8_unit.SelectedIndex = -1
    End Sub
    Private Sub ClearSystemControl()
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        language.SelectedIndex = -1
        caloffon.SelectedIndex = -1
        lockout.SelectedIndex = -1
        masterpass.Text = ""
        userpass.Text = ""
        ' On models 4 and 5 the menu-access check boxes keep their current state. Every other
        ' model has all six unchecked.
        If (iMeterModelNumber = 5) Or (iMeterModelNumber = 4) Then
            'Do nothing
        Else
            calkey.Checked = False
            quicksetup.Checked = False
            configmenu.Checked = False
            systemmenu.Checked = False
            pidmenu.Checked = False
            servicemenu.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' For each combo box, both SelectedIndex and Text are reset, so any text typed into an
    ''' editable combo is cleared along with the selection.
    ''' </summary>
    Private Sub ClearRelayControl()
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        r1delay.Text = ""
        r2delay.Text = ""
        r3delay.Text = ""
        r4delay.Text = ""
        r1h.Text = ""
        r2h.Text = ""
        r3h.Text = ""
        r4h.Text = ""
        r1state.SelectedIndex = -1
        r1state.Text = ""
        r2state.SelectedIndex = -1
        r2state.Text = ""
        r3state.SelectedIndex = -1
        r3state.Text = ""
        r4state.SelectedIndex = -1
        r4state.Text = ""
        r1hold.SelectedIndex = -1
        r1hold.Text = ""
        r2hold.SelectedIndex = -1
        r2hold.Text = ""
        r3hold.SelectedIndex = -1
        r3hold.Text = ""
        r4hold.SelectedIndex = -1
        r4hold.Text = ""

        ' Relays 5 and 6 get the same reset as relays 1 to 4, except that they have no field
        ' beyond delay, h, state and hold.
        r5delay.Text = ""
        r6delay.Text = ""
        r5h.Text = ""
        r6h.Text = ""
        r5state.SelectedIndex = -1
        r5state.Text = ""
        r6state.SelectedIndex = -1
        r6state.Text = ""
        r5hold.SelectedIndex = -1
        r5hold.Text = ""
        r6hold.SelectedIndex = -1
        r6hold.Text = ""
    End Sub
    ''' <summary>
    ''' Unlike the setpoint, system and relay routines, this one leaves the status bar panels alone.
    ''' </summary>
    Private Sub ClearDisplayControl()

        line1sig.SelectedIndex = -1
        line2sig.SelectedIndex = -1
        line3sig.SelectedIndex = -1
        line4sig.SelectedIndex = -1
        name1.Text = ""
        name2.Text = ""
        backlight.SelectedIndex = -1
        errordisplay.SelectedIndex = -1
    End Sub
    Private Sub ClearAlarmCleanHoldControl()
        alarmrelay.SelectedIndex = -1
        powerf.SelectedIndex = -1
        Softwaref.SelectedIndex = -1
        cleanrelay.SelectedIndex = -1
        cleanint.Text = ""
        cleantime.Text = ""

        falarmrelay.SelectedIndex = -1
        fpowerf.SelectedIndex = -1
        fsoftwaref.SelectedIndex = -1
        rgalarmf.SelectedIndex = -1
        rralarmf.SelectedIndex = -1
        cellof.SelectedIndex = -1
        cellsf.SelectedIndex = -1

    End Sub
    ''' <summary>
    ''' Clears only text boxes. The m/a pairs for channels a and b cover ranges 1 to 5, followed by
    ''' the t, v, i, analog output and rg/rrc groups.
    ''' </summary>
    Private Sub ClearMeterCalibrationData()
        char1m.Text = ""
        chbr1m.Text = ""
        char1a.Text = ""
        chbr1a.Text = ""

        char2m.Text = ""
        chbr2m.Text = ""
        char2a.Text = ""
        chbr2a.Text = ""

        char3m.Text = ""
        chbr3m.Text = ""
        char3a.Text = ""
        chbr3a.Text = ""

        char4m.Text = ""
        chbr4m.Text = ""
        char4a.Text = ""
        chbr4a.Text = ""

        char5m.Text = ""
        chbr5m.Text = ""
        char5a.Text = ""
        chbr5a.Text = ""

        chata.Text = ""
        chbta.Text = ""
        chatb.Text = ""
        chbtb.Text = ""
        chatc.Text = ""
        chbtc.Text = ""
        chavs.Text = ""
        chbvs.Text = ""
        chavo.Text = ""
        chbvo.Text = ""
        chais.Text = ""
        chbis.Text = ""
        chaio.Text = ""
        chbio.Text = ""

        aout1s.Text = ""
        aout2s.Text = ""
        aout1o.Text = ""
        aout2o.Text = ""
        aout3s.Text = ""
        aout4s.Text = ""
        aout3o.Text = ""
        aout4o.Text = ""

        chargs.Text = ""
        charga.Text = ""
        chbrgs.Text = ""
        chbrga.Text = ""
        charrcs.Text = ""
        charrca.Text = ""
        chbrrcs.Text = ""
        chbrrca.Text = ""
    End Sub
    Private Sub ClearHoldControl()
        calhold.SelectedIndex = -1
        calhold.Text = ""
        usb.SelectedIndex = -1
        usb.Text = ""
        digitline1.SelectedIndex = -1
        digitline1.Text = ""
        digitline2.SelectedIndex = -1
        digitline2.Text = ""

    End Sub
    ''' <summary>
    ''' Several combo boxes here have both SelectedIndex and Text reset, so editable entries show
    ''' nothing afterwards.
    ''' </summary>
    Private Sub ClearPIDControl()
        pidsig.SelectedIndex = -1
        pidsig.Text = ""
        pidgain.Text = ""
        pidtr.Text = ""
        pidtd.Text = ""
        pidspvalue.Text = ""
        piddeadband.Text = ""
        pidproplow.Text = ""
        pidprophigh.Text = ""
        pidconerlowx.Text = ""
        pidconerlowy.Text = ""
        pidconerhighx.Text = ""
        pidconerhighy.Text = ""
        pidmode.SelectedIndex = -1
        firstrelay.SelectedIndex = -1
        secondrelay.SelectedIndex = -1
        firstaout.SelectedIndex = -1
        secondaout.SelectedIndex = -1
        pidrelayHold.SelectedIndex = -1
        pidaHold.SelectedIndex = -1
        pidmode.Text = ""
        relaymode.SelectedIndex = -1
        relaymode.Text = ""
        pulselength.Text = ""
        pulsefrequency.Text = ""
        autoormanual.SelectedIndex = -1
        autoormanual.Text = ""
        piddisplay.SelectedIndex = -1
        piddisplay.Text = ""
        pidspunit.SelectedIndex = -1
        pidspunit.Text = ""
        pidrelayHold.SelectedIndex = -1
        pidaHold.SelectedIndex = -1
    End Sub
    Private Sub ClearDOControl()
        chasalinity.Text = ""
        chbsalinity.Text = ""
        chahumidity.Text = ""
        chbhumidity.Text = ""
        atmpressure.Text = ""
        propressure.Text = ""
        btmpressure.Text = ""
        bpropressure.Text = ""
        aatmunit.SelectedIndex = -1
        batmunit.SelectedIndex = -1
        aprounit.SelectedIndex = -1
        bprounit.SelectedIndex = -1
    End Sub
    Private Sub ClearFlowChannelControl()

        fchatype.SelectedIndex = -1
        fchatype.Text = ""
        fchbtype.SelectedIndex = -1
        fchbtype.Text = ""
        fchctype.SelectedIndex = -1
        fchctype.Text = ""
        fchdtype.SelectedIndex = -1
        fchdtype.Text = ""
        fam.Text = ""
        fbm.Text = ""
        fcm.Text = ""
        fdm.Text = ""
        faa.Text = ""
        fba.Text = ""
        fca.Text = ""
        fda.Text = ""
        fapipe.Text = ""
        apipeunit.SelectedIndex = -1
        fbpipe.Text = ""
        bpipeunit.SelectedIndex = -1
        fcpipe.Text = ""
        cpipeunit.SelectedIndex = -1
        fdpipe.Text = ""
        dpipeunit.SelectedIndex = -1
        faexreset.SelectedIndex = -1
        faexreset.Text = ""
        fbexreset.SelectedIndex = -1
        fbexreset.Text = ""
        fcexreset.SelectedIndex = -1
        fcexreset.Text = ""
        fdexreset.SelectedIndex = -1
        fdexreset.Text = ""
        fareset.SelectedIndex = -1
        fareset.Text = ""
        fbreset.SelectedIndex = -1
        fbreset.Text = ""
        fcreset.SelectedIndex = -1
        fcreset.Text = ""
        fdreset.SelectedIndex = -1
        fdreset.Text = ""

    End Sub


    ''' <summary>
    ''' Clears the status bar first and then calls each group's Clear routine in turn. Any new
    ''' control group needs its Clear routine added to this list for a full reset to reach it.
    ''' </summary>
    Private Sub ClearControl()
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        ClearChannelControl()
        ClearMeasurementControl()
        ClearAnalogControl()
        ClearAnalog34Control()
        ClearSetpointControl()
        ClearSystemControl()
        ClearRelayControl()
        ClearDisplayControl()
        ClearAlarmCleanHoldControl()
        ClearMeterCalibrationData()
        ClearPIDControl()
        ClearHoldControl()
        ClearDOControl()
        ClearpHControl()
        ClearFlowChannelControl()
        ClearFlowKandF()
        ClearFlowMeasureControl()
        ClearFlowDisplayControl()

        sp1_unit.SelectedIndex = -1
        sp2_unit.SelectedIndex = -1
        sp3_unit.SelectedIndex = -1
        sp4_unit.SelectedIndex = -1
        ' Along with the repeated setpoint unit resets, the two analog unit combos and the
        ' messages box are cleared here.
        a1_unit.SelectedIndex = -1
        a2_unit.SelectedIndex = -1
        messages.Text = ""
    End Sub

    ''' <summary>
    ''' Sends the channel setup to the instrument without blocking the UI thread.
    ''' </summary>
    Private Sub channel_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles channel_send.Click

        Dim send_error As Byte
        Dim d1 As String = ""

        If MyDeviceDetected = False Then Exit Sub

        ' bLoadingAndSending is set before any work starts, so a second click during an exchange
        ' is ignored.
        If bLoadingAndSending = True Then Exit Sub
        bLoadingAndSending = True

        ' The light green background marks the button as busy. Me.Update repaints it at once,
        ' because the UI thread carries straight on into validation.
        channel_send.BackColor = Color.FromArgb(192, 255, 192)
        Me.Update()
        ' Field values are read and normalised on the UI thread before the worker starts, so the
        ' background code only works from the arrays filled here.
        CheckChannelSetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' Fourteen is the most steps a send can report: seven parameters per channel on
        ' two-channel models. On model 15, channel A sends only its sensor type, so just 1 + 7 = 8
        ' steps are reported.
        NewProgressBar.Maximum = 14
        ' Send uses code 4 and Get uses code 5 in BWID before the same BWSendMode worker starts.
        BWID = 4
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Channel Setup"
    End Sub

    ''' <summary>
    ''' Reads the channel setup from the instrument. The channel controls are cleared first, and
    ''' channelgroup.Update repaints them empty before the background read begins.
    ''' </summary>
    Private Sub channel_get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles channel_get.Click
        Dim send_error As Byte
        Dim d1 As String = ""
        Dim d2 As String


        If MyDeviceDetected = False Then Exit Sub

        If bLoadingAndSending = True Then Exit Sub
        channel_get.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True

        ClearChannelControl()
        channelgroup.Update()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 14
        BWID = 5
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Channel Setup"

        ' Models 1, 2, 7, 8 and 15 have a second channel, so progress can run to 14 steps. Every
        ' other model stops at 7.
        If ((iMeterModelNumber = 1) OrElse (iMeterModelNumber = 2) OrElse (iMeterModelNumber = 7) OrElse (iMeterModelNumber = 8) OrElse (iMeterModelNumber = 15)) Then
            NewProgressBar.Maximum = 14
        Else
            NewProgressBar.Maximum = 7
        End If
    End Sub

    ''' <summary>
    ''' Sends each parameter in turn. CommandText holds "S" + register + "=" + value,
    ''' GetCommandString holds the matching "G" register, and CorrectString holds the expected reply
    ''' prefix, all set before SendParameterNew runs. Registers ending 00 belong to channel A and
    ''' those ending 01 to channel B. iPercent counts finished parameters rather than a percentage,
    ''' and it is passed to ReportProgress after each one.
    ''' </summary>
    Private Sub BWSendChannelSetupData()


        Dim send_error As Byte
        Dim d1 As String = ""
        Dim d2 As String
        Dim iPercent As Byte = 0


        'Set flag to indicate that new measurement were not yet displayed
        DisMeasurementFlag = True

        'SEND and read data from instrument
        CommandText = "S0200=" + iSensorType(0).ToString
        ' On models 14 and 15, sensor types 11 and 13 are sent as the single characters ";" and
        ' "=" instead of their two-digit decimal form. For example, type 11 becomes "S0200=;".
        If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
            If iSensorType(0) = 11 Then
                CommandText = "S0200=;"
            ElseIf iSensorType(0) = 13 Then
                CommandText = "S0200=="
            End If
        End If
        GetCommandString = "G0200"
        CorrectString = "G0200="
        send_error = SendParameterNew()
        iPercent = iPercent + 1
        BWSendMode.ReportProgress(iPercent)

        ' Models 14 and 15 skip channel A's cell and temperature factors and its manual
        ' temperature, and send only the sensor type.
        If (iMeterModelNumber <> 14 AndAlso iMeterModelNumber <> 15) Then
            ' The "f4" format with en-US culture always gives a decimal point and four decimals,
            ' whatever the PC's locale. For example, a multiplier of 0.1 is sent as
            ' "S0600=0.1000".
            CommandText = "S0600=" + dCellMultiplier(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0600"
            CorrectString = "G0600="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            CommandText = "S0700=" + dCellAdder(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0700"
            CorrectString = "G0700="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            CommandText = "S0800=" + dCellTempMultipliter(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0800"
            CorrectString = "G0800="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            CommandText = "S0900=" + dCellTempAdder(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0900"
            CorrectString = "G0900="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            ' bManTempState holds the selected index of the temperature-source combo box, so it
            ' goes out as a plain integer such as "S0C00=0".
            CommandText = "S0C00=" + bManTempState(0).ToString
            GetCommandString = "G0C00"
            CorrectString = "G0C00="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            ' The manual temperature uses three decimals, so 25 is sent as "S0D00=25.000".
            CommandText = "S0D00=" + dManTemp(0).ToString("f3", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0D00"
            CorrectString = "G0D00="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)
        End If

        ' The model list matches the one in CheckChannelSetupData, so channel B values are only
        ' sent after they have been checked.
        If ((iMeterModelNumber = 1) OrElse (iMeterModelNumber = 2) OrElse (iMeterModelNumber = 7) OrElse (iMeterModelNumber = 8) OrElse (iMeterModelNumber = 15)) Then
            CommandText = "S0201=" + iSensorType(1).ToString
            ' Inside this block, only model 15 can meet this test, because model 14 is not in the
            ' outer list.
            If iMeterModelNumber = 14 OrElse iMeterModelNumber = 15 Then
                If iSensorType(1) = 11 Then
                    CommandText = "S0201=;"
                ElseIf iSensorType(1) = 13 Then
                    CommandText = "S0201=="
                End If
            End If
            GetCommandString = "G0201"
            CorrectString = "G0201="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            'S 601 (mult b)
            CommandText = "S0601=" + dCellMultiplier(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0601"
            CorrectString = "G0601="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            'S 701 (add b)
            CommandText = "S0701=" + dCellAdder(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0701"
            CorrectString = "G0701="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            'S0801 (mult temp b)
            CommandText = "S0801=" + dCellTempMultipliter(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0801"
            CorrectString = "G0801="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            'S 901 (add temp b)
            CommandText = "S0901=" + dCellTempAdder(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0901"
            CorrectString = "G0901="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            'S0C01 (temp source)
            CommandText = "S0C01=" + bManTempState(1).ToString
            GetCommandString = "G0C01"
            CorrectString = "G0C01="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)

            'S0D01 (manual temp.)
            CommandText = "S0D01=" + dManTemp(1).ToString("f3", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0D01"
            CorrectString = "G0D01="
            send_error = SendParameterNew()
            iPercent = iPercent + 1
            BWSendMode.ReportProgress(iPercent)
        End If


    End Sub

    ''' <summary>
    ''' For each field, an empty entry is given a default text, the text is parsed, a parse failure
    ''' falls back to the default, and the result is written back in fixed format. Parsing uses the
    ''' PC's current culture, while the send code formats with en-US.
    ''' </summary>
    Private Sub CheckpHSetupData()
        Dim e1 As System.Exception
        Dim e2 As System.Exception
        Dim e3 As System.Exception
        Dim e4 As System.Exception

        ' The isopotential point defaults to 7.0. Input of "abc" ends up as dIP(0) = 7 and shows
        ' as "7.000".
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

        ' A combo box with no selection is moved to its first entry, so each stored index is
        ' always 0 or greater.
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

        If chapht.Text = "" Then chapht.Text = "25.0"
        Try
            dIPManualTemp(0) = Convert.ToDouble(chapht.Text)
            ' Zero or negative manual temperatures are pushed into the Catch on purpose. For
            ' example, "-3" becomes 25.0 and shows as "25.00".
            If dIPManualTemp(0) <= 0.0 Then
                Throw New System.Exception()
            End If
        Catch e4
            dIPManualTemp(0) = 25.0
        End Try
        chapht.Text = dIPManualTemp(0).ToString("f2")

        ' Only models 2, 8 and 15 have a second pH channel, and it is checked with the same
        ' defaults as channel A.
        If (iMeterModelNumber = 2) OrElse (iMeterModelNumber = 8) OrElse (iMeterModelNumber = 15) Then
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
    ''' Copies channel A, and on two-channel models channel B, from the form into the shared arrays
    ''' that BWSendChannelSetupData sends. Each entry is defaulted, parsed and shown again in the
    ''' format that will be sent.
    ''' </summary>
    Private Sub CheckChannelSetupData()
        Dim e1 As System.Exception
        Dim e2 As System.Exception
        Dim e3 As System.Exception
        Dim e4 As System.Exception

        ' The sensor combo's selected index is not sent directly. It is converted through
        ' GetSensorTypeFormChannelIndex first.
        iSensorType(0) = GetSensorTypeFormChannelIndex(chasensortype.SelectedIndex)

        ' The cell multiplier defaults to 0.1. Input of "xyz" stores 0.1 and shows "0.1000". Any
        ' parsable value is accepted, including zero or a negative number.
        If acellm.Text = "" Then acellm.Text = "0.1"
        Try
            dCellMultiplier(0) = Convert.ToDouble(acellm.Text)
        Catch e1
            dCellMultiplier(0) = 0.1
        End Try
        acellm.Text = dCellMultiplier(0).ToString("f4")

        If atempm.Text = "" Then atempm.Text = "1.0"
        Try
            dCellTempMultipliter(0) = Convert.ToDouble(atempm.Text)
            ' The temperature multiplier must be positive. A value of 0 or below is forced into
            ' the Catch and replaced by 1.0.
            If dCellTempMultipliter(0) <= 0.0 Then
                Throw New System.Exception()
            End If
        Catch e4
            dCellTempMultipliter(0) = 1.0
        End Try
        atempm.Text = dCellTempMultipliter(0).ToString("f4")

        ' Adders default to 0.0 and accept any parsable value, including a negative one.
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

        If atempsource.SelectedIndex < 0 Then
            atempsource.SelectedIndex = 0
        End If
        bManTempState(0) = atempsource.SelectedIndex

        Try
            dManTemp(0) = Convert.ToDouble(atemp.Text)
        Catch e3
            dManTemp(0) = 25.0
            atemp.Text = dManTemp(0).ToString("f3")
        End Try

        ' Channel B is read only for models 1, 2, 7, 8 and 15, so on other models its arrays keep
        ' their earlier values.
        If ((iMeterModelNumber = 1) OrElse (iMeterModelNumber = 2) OrElse (iMeterModelNumber = 7) OrElse (iMeterModelNumber = 8) OrElse (iMeterModelNumber = 15)) Then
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
End Class
