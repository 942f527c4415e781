' Turns meter value strings into numbers, resets the form's setup controls, and starts the
' background send and get of channel setup. Convermeasurements reads a number from the first six
' characters, and ConvertStringToDouble reads from position 7 up to a unit letter; each scales the
' result by the first unit letter it finds, and ConvertStringToByte parses small integers. The
' Clear subs blank combo boxes and text boxes group by group, and ClearControl runs them all. The
' two click handlers share the bLoadingAndSending flag and the BWSendMode worker, set BWID before
' starting it, and set up the progress bar. BWSendChannelSetupData pushes the channel A settings,
' and on two-channel meters the channel B settings, one command at a time through shared command
' fields.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Globalization
Partial Public Class M200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads a value whose number fills the first six characters with unit letters after it, e.g.
    ''' "012.34K" gives 12.34 × 1000 = 12340 and "050.00mV" gives 0.05. badDataFlag is cleared on
    ''' entry and set True whenever parsing fails, in which case 0 is returned, so callers can test
    ''' the flag right after the call.
    ''' </summary>
    Private Function Convermeasurements(ByVal tempstring As String) As Double
        badDataFlag = False
        Dim loc As Integer
        Dim tempdouble As Double

        ' Suffixes are tested in this order, and the first one found anywhere in the string
        ' decides the scale, except that M gives way to PPM.
        loc = InStr(tempstring, "K")
        If (loc <> 0) Then
            ' Mid keeps only characters 1 to 6, so "1234.567K" becomes "1234.5" before scaling,
            ' and a unit letter inside those six characters makes the parse fail.
            tempstring = Mid(tempstring, 1, 6)
            Try
                ' Fixing en-US makes the dot the decimal mark whatever the PC's regional settings,
                ' so "012.34" is 12.34 even on a comma-decimal system.
                tempdouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * 1000
            Catch ex As Exception
                tempdouble = 0
                badDataFlag = True
            End Try
            Convermeasurements = tempdouble
            Exit Function
        End If
        loc = InStr(tempstring, "M")
        ' The PPM test keeps a reading such as "025.00PPM" out of the MEGA branch, so it reaches
        ' the unscaled PPM case below and returns 25.
        If (loc <> 0) AndAlso InStr(tempstring, "PPM") = 0 Then
            tempstring = Mid(tempstring, 1, 6)
            Try
                tempdouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * MEGA
            Catch ex As Exception
                tempdouble = 0
                badDataFlag = True
            End Try
            Convermeasurements = tempdouble
            Exit Function
        End If
        ' Lowercase u is tested before lowercase m, so a string holding both is scaled by MICRO.
        loc = InStr(tempstring, "u")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 1, 6)
            Try
                tempdouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * MICRO
            Catch ex As Exception
                tempdouble = 0
                badDataFlag = True
            End Try
            Convermeasurements = tempdouble
            Exit Function
        End If
        ' Case matters here: uppercase M was taken above as MEGA, while lowercase m scales by
        ' 0.001.
        loc = InStr(tempstring, "m")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 1, 6)
            Try
                tempdouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * 0.001
            Catch ex As Exception
                tempdouble = 0
                badDataFlag = True
            End Try
            Convermeasurements = tempdouble
            Exit Function
        End If

        'check for PPB
        loc = InStr(tempstring, "PPB")
        ' A PPB reading is divided by 1000, e.g. "500.00PPB" gives 0.5.
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 1, 6)
            Try
                tempdouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * 0.001
            Catch ex As Exception
                tempdouble = 0
                badDataFlag = True
            End Try
            Convermeasurements = tempdouble
            Exit Function
        End If

        'check for PPM
        loc = InStr(tempstring, "PPM")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 1, 6)
            Try
                tempdouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False))
            Catch ex As Exception
                tempdouble = 0
                badDataFlag = True
            End Try
            Convermeasurements = tempdouble
            Exit Function
        End If

        'check for PPK
        loc = InStr(tempstring, "PPK")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 1, 6)
            Try
                tempdouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * 0.001
            Catch ex As Exception
                tempdouble = 0
                badDataFlag = True
            End Try
            Convermeasurements = tempdouble
            Exit Function
        End If

        'nothing matching
        tempstring = Mid(tempstring, 1, 6)
        Try
            tempdouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False))
        Catch ex As Exception
            tempdouble = 0
            badDataFlag = True
        End Try
        Convermeasurements = tempdouble
        Exit Function
    End Function
    'When adding new metrics check if associate in file
    'in sub convermeasurements and convertstringtodouble
    Private Function ConvertStringToDouble(ByVal tempstring As String) As Double
        ' Parses a reply whose value starts at character 7, just past a six-character prefix such
        ' as "G0600=", and ends before the first unit letter found, e.g. "G0600=12.5K" has K at
        ' position 11, so Mid takes the four characters "12.5" and returns 12500. Unlike
        ' Convermeasurements it sets no flag on failure, so a bad value and a real zero both come
        ' back as 0, and its M test makes no exception for PPM.
        Dim loc As Integer
        Dim tempdouble As Double
        Dim tmpstr As String
        ' Letters are tested in a fixed order and the first hit decides; the unit letter must lie
        ' after the sixth character, since loc - 7 is the length handed to Mid.
        loc = InStr(tempstring, "K")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False)) * 1000
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        loc = InStr(tempstring, "M")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False)) * MEGA
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        loc = InStr(tempstring, "u")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False)) * MICRO
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        loc = InStr(tempstring, "m")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False)) * 0.001
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        ' n scales by NANO; it is tested after m, so a string holding both is scaled by 0.001
        ' instead.
        loc = InStr(tempstring, "n")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False)) * NANO
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        ' Lowercase k, Z, z and t only mark where the number ends, and the value is returned
        ' unscaled, e.g. "G0600=3.5k" gives 3.5, not 3500, while uppercase K above would give
        ' 3500.
        loc = InStr(tempstring, "k")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False))
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        loc = InStr(tempstring, "Z")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False))
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        loc = InStr(tempstring, "z")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False))
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        loc = InStr(tempstring, "t")
        If (loc <> 0) Then
            tempstring = Mid(tempstring, 7, loc - 7)
            Try
                tempdouble = Convert.ToDouble(tempstring, New System.Globalization.CultureInfo("en-US", False))
            Catch ex As Exception
                tempdouble = 0
            End Try
            ConvertStringToDouble = tempdouble
            Exit Function
        End If
        ' With no unit letter the span is Length - 7 characters from position 7, so the string's
        ' final character is not parsed and the number must end one character before the end.
        tmpstr = Mid(tempstring, 7, tempstring.Length - 7)
        Try
            tempdouble = Convert.ToDouble(tmpstr, New System.Globalization.CultureInfo("en-US", False))
        Catch ex As Exception
            tempdouble = 0
        End Try
        ConvertStringToDouble = tempdouble
        Exit Function
    End Function
    ''' <summary>
    ''' Any text that is not a whole number from 0 to 255, such as "300" or "abc", gives 0, the same
    ''' result as a real "0".
    ''' </summary>
    Private Function ConvertStringToByte(ByVal tempstring As String) As Byte
        Dim tempbyte As Byte
        Try
            tempbyte = Convert.ToByte(tempstring)
        Catch ex As Exception
            tempbyte = CByte(0)
        End Try
        ConvertStringToByte = tempbyte
    End Function
    ''' <summary>
    ''' Blanks the channel A and B setup fields and the part, serial and version fields. Combo boxes
    ''' get both Text cleared and SelectedIndex set to -1, so no item stays selected.
    ''' </summary>
    Private Sub ClearChannelControl()
        chasensortype.Text = ""
        chbsensortype.Text = ""
        chasensortype.SelectedIndex = -1
        chbsensortype.SelectedIndex = -1
        acellm.Text = ""
        atempm.Text = ""
        bcellm.Text = ""
        btempm.Text = ""
        acella.Text = ""
        atempa.Text = ""
        bcella.Text = ""
        btempa.Text = ""
        atempsource.Text = ""
        btempsource.Text = ""
        atempsource.SelectedIndex = -1
        btempsource.SelectedIndex = -1
        atemp.Text = ""
        btemp.Text = ""
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        partnumber.Text = ""
        serialnumber.Text = ""
        version.Text = ""
    End Sub
    ''' <summary>
    ''' Blanks the pH settings of both channels, pairing SelectedIndex = -1 with Text = "" on each
    ''' combo box.
    ''' </summary>
    Private Sub ClearpHControl()
        chaip.Text = ""
        chbip.Text = ""
        chastc.Text = ""
        chbstc.Text = ""
        chaphbuffer.SelectedIndex = -1
        chaphbuffer.Text = ""
        chbphbuffer.SelectedIndex = -1
        chbphbuffer.Text = ""
        chadrift.SelectedIndex = -1
        chadrift.Text = ""
        chbdrift.SelectedIndex = -1
        chbdrift.Text = ""
        chaphmt.SelectedIndex = -1
        chaphmt.Text = ""
        chbphmt.SelectedIndex = -1
        chbphmt.Text = ""
        chapht.Text = ""
        chbpht.Text = ""
    End Sub
    ''' <summary>
    ''' Resets the four measurement lines a to d: the channel, mode, range, compensation, averaging
    ''' and resolution lists lose their selection, and the linear fields are emptied.
    ''' </summary>
    Private Sub ClearMeasurementControl()
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        achannel.Text = ""
        bchannel.Text = ""
        cchannel.Text = ""
        dchannel.Text = ""
        achannel.SelectedIndex = -1
        bchannel.SelectedIndex = -1
        cchannel.SelectedIndex = -1
        dchannel.SelectedIndex = -1
        amode.SelectedIndex = -1
        arange.SelectedIndex = -1
        bmode.SelectedIndex = -1
        brange.SelectedIndex = -1
        cmode.SelectedIndex = -1
        crange.SelectedIndex = -1
        dmode.SelectedIndex = -1
        drange.SelectedIndex = -1

        acomp.SelectedIndex = -1
        bcomp.SelectedIndex = -1
        ccomp.SelectedIndex = -1
        dcomp.SelectedIndex = -1

        alinear.Text = ""
        blinear.Text = ""
        clinear.Text = ""
        dlinear.Text = ""

        aaverage.SelectedIndex = -1
        baverage.SelectedIndex = -1
        caverage.SelectedIndex = -1
        daverage.SelectedIndex = -1

        line1resolution.SelectedIndex = -1
        line2resolution.SelectedIndex = -1
        line3resolution.SelectedIndex = -1
        line4resolution.SelectedIndex = -1

    End Sub
    ''' <summary>
    ''' Clears analog outputs 1 and 2; here the combo boxes only get SelectedIndex = -1, while
    ''' ClearAnalog34Control also blanks Text for outputs 3 and 4.
    ''' </summary>
    Private Sub ClearAnalogControl()
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        a1sig.SelectedIndex = -1
        a2sig.SelectedIndex = -1
        a1err.SelectedIndex = -1
        a2err.SelectedIndex = -1
        a1type.SelectedIndex = -1
        a2type.SelectedIndex = -1
        a1range.SelectedIndex = -1
        a2range.SelectedIndex = -1
        a1decade.SelectedIndex = -1
        a2decade.SelectedIndex = -1
        a1hold.SelectedIndex = -1
        a2hold.SelectedIndex = -1
        a1_unit.SelectedIndex = -1
        a2_unit.SelectedIndex = -1
        a1fixedvalue.Text = ""
        a2fixedvalue.Text = ""
        a1min.Text = ""
        a1max.Text = ""
        a2min.Text = ""
        a2max.Text = ""
        a1mid.Text = ""
        a2mid.Text = ""
    End Sub
    Private Sub ClearAnalog34Control()
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        a3sig.SelectedIndex = -1
        a3sig.Text = ""
        a4sig.SelectedIndex = -1
        a4sig.Text = ""
        a3err.SelectedIndex = -1
        a3err.Text = ""
        a4err.SelectedIndex = -1
        a4err.Text = ""
        a3type.SelectedIndex = -1
        a3type.Text = ""
        a4type.SelectedIndex = -1
        a4type.Text = ""
        a3range.SelectedIndex = -1
        a3range.Text = ""
        a4range.SelectedIndex = -1
        a4range.Text = ""
        a3decade.SelectedIndex = -1
        a3decade.Text = ""
        a4decade.SelectedIndex = -1
        a4decade.Text = ""
        a3hold.SelectedIndex = -1
        a3hold.Text = ""
        a4hold.SelectedIndex = -1
        a4hold.Text = ""
        a3_unit.SelectedIndex = -1
        a3_unit.Text = ""
        a4_unit.SelectedIndex = -1
        a4_unit.Text = ""
        a3fixedvalue.Text = ""
        a4fixedvalue.Text = ""
        a3min.Text = ""
        a3max.Text = ""
        a4min.Text = ""
        a4max.Text = ""
        a3mid.Text = ""
        a4mid.Text = ""
    End Sub
    ''' <summary>
    ''' The sig and r lists of all eight setpoints go back to their first item rather than to no
    ''' selection, so each of those combo boxes must hold at least one item, or setting
    ''' SelectedIndex to 0 raises ArgumentOutOfRangeException; the tp, error and unit lists are left
    ''' unselected.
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
    ''' <summary>
    ''' Clears the language, calibration and lockout choices and both password boxes, and unticks
    ''' the six menu-access check boxes.
    ''' </summary>
    Private Sub ClearSystemControl()
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        language.SelectedIndex = -1
        caloffon.SelectedIndex = -1
        lockout.SelectedIndex = -1
        masterpass.Text = ""
        userpass.Text = ""
        calkey.Checked = False
        quicksetup.Checked = False
        configmenu.Checked = False
        systemmenu.Checked = False
        pidmenu.Checked = False
        servicemenu.Checked = False
    End Sub
    ''' <summary>
    ''' Relays 1 to 6 lose their delay and h values and their state and hold selections.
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
    ''' Unlike most Clear subs, this one leaves the status bar panels as they are.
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
        rgalarmf.SelectedIndex = -1
        rralarmf.SelectedIndex = -1
        cellof.SelectedIndex = -1
        cellsf.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Empties the s and o fields of analog outputs 1 to 4 and the sensor type, part and serial
    ''' fields of both channels.
    ''' </summary>
    Private Sub ClearMeterCalibrationData()
        aout1s.Text = ""
        aout2s.Text = ""
        aout1o.Text = ""
        aout2o.Text = ""
        aout3s.Text = ""
        aout4s.Text = ""
        aout3o.Text = ""
        aout4o.Text = ""
        aSensorType.Text = ""
        aPartNumber.Text = ""
        aSerialNumber.Text = ""
        bSensorType.Text = ""
        bPartNumber.Text = ""
        bSerialNumber.Text = ""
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
    ''' Resets every PID field: signal, tuning and setpoint values, corner points, relay and analog
    ''' output choices, pulse fields, and the mode, display and unit lists.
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
    ''' <summary>
    ''' Blanks the salinity, humidity and pressure values for both channels and unselects the
    ''' pressure unit lists.
    ''' </summary>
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
    ''' <summary>
    ''' Resets the whole form through each group's Clear sub plus the messages box. Every assignment
    ''' is a fixed value, and controls touched twice get the same value both times, so the call
    ''' order does not change the result; the first-item rule of ClearSetpointControl applies here
    ''' too.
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
        sp1_unit.SelectedIndex = -1
        sp2_unit.SelectedIndex = -1
        sp3_unit.SelectedIndex = -1
        sp4_unit.SelectedIndex = -1
        a1_unit.SelectedIndex = -1
        a2_unit.SelectedIndex = -1
        messages.Text = ""
    End Sub
    ''' <summary>
    ''' Does nothing when no meter is detected or while bLoadingAndSending is set. The flag is set
    ''' before the worker starts, so a second click is ignored; RunWorkerAsync would raise
    ''' InvalidOperationException if the worker were still busy.
    ''' </summary>
    Private Sub channel_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles channel_send.Click
        If MyDeviceDetected = False Then
            Exit Sub
        End If
        If bLoadingAndSending = True Then
            Exit Sub
        End If
        bLoadingAndSending = True
        ' The button turns light green and Me.Update repaints it at once. Without that, the
        ' repaint would wait until this handler returns, because CheckChannelSetupData runs on the
        ' UI thread before the worker starts.
        channel_send.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.Update()

        CheckChannelSetupData()

        NewProgressBar.Visible = True

        NewProgressBar.Value = 0
        ' Ten steps match the ten commands BWSendChannelSetupData sends for two channels; a
        ' one-channel meter reports only up to 5.
        NewProgressBar.Maximum = 10

        ' BWID is assigned before RunWorkerAsync, so its value is in place when the worker starts;
        ' channel_get_Click sets it to 5 for the same worker.
        BWID = 4
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Channel Setup"
    End Sub
    ''' <summary>
    ''' Uses the same guards as channel_send_Click. The channel fields are blanked first, so values
    ''' from an earlier read do not stay on screen while new ones arrive.
    ''' </summary>
    Private Sub channel_get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles channel_get.Click
        If MyDeviceDetected = False Then
            Exit Sub
        End If
        If bLoadingAndSending = True Then
            Exit Sub
        End If
        channel_get.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ClearChannelControl()

        NewProgressBar.Visible = True

        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 14

        BWID = 5
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Channel Setup"
        ' Maximum starts at 14 and is changed to 10 or 5 only after the worker has started.
        ' Progress reports are handled on this UI thread, which is still busy in this handler, so
        ' the final Maximum is in place before any report is applied.
        If b2ChannelM200 = True Then
            NewProgressBar.Maximum = 10
        Else
            NewProgressBar.Maximum = 5
        End If
    End Sub
    ''' <summary>
    ''' Writes the channel setup to the meter one parameter at a time and calls
    ''' BWSendMode.ReportProgress after each, so CNT runs 1 to 5, or 1 to 10 with channel B. Each
    ''' step loads the shared CommandText, GetCommandString and CorrectString fields and then calls
    ''' SendParameterNew, so all three must be set before every call. Codes end in 0 for channel A
    ''' and 1 for channel B: 020x sensor type, 060x cell multiplier, 070x cell adder, 080x
    ''' temperature multiplier and 090x temperature adder.
    ''' </summary>
    Private Sub BWSendChannelSetupData()
        Dim CNT As Byte
        Dim temp As Byte

        CNT = 0
        ' DisMeasurementFlag is set True before any command goes out and is not cleared in this
        ' method.
        DisMeasurementFlag = True
        CommandText = "S0200=" + iSensorType(0).ToString()
        GetCommandString = "G0200"
        CorrectString = "G0200="
        temp = SendParameterNew()
        CNT = CNT + 1
        BWSendMode.ReportProgress(CNT)

        ' f4 with en-US always writes a dot and four decimals, e.g. 1.5 becomes "S0600=1.5000"
        ' whatever the PC's number format.
        CommandText = "S0600=" + dCellMultiplier(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G0600"
        CorrectString = "G0600="
        temp = SendParameterNew()
        CNT = CNT + 1
        BWSendMode.ReportProgress(CNT)

        CommandText = "S0700=" + dCellAdder(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G0700"
        CorrectString = "G0700="
        temp = SendParameterNew()
        CNT = CNT + 1
        BWSendMode.ReportProgress(CNT)

        CommandText = "S0800=" + dCellTempMultipliter(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G0800"
        CorrectString = "G0800="
        temp = SendParameterNew()
        CNT = CNT + 1
        BWSendMode.ReportProgress(CNT)

        CommandText = "S0900=" + dCellTempAdder(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        GetCommandString = "G0900"
        CorrectString = "G0900="
        temp = SendParameterNew()
        CNT = CNT + 1
        BWSendMode.ReportProgress(CNT)

        'channel b
        If b2ChannelM200 = True Then
            CommandText = "S0201=" + iSensorType(1).ToString()
            GetCommandString = "G0201"
            CorrectString = "G0201="
            temp = SendParameterNew()
            CNT = CNT + 1
            BWSendMode.ReportProgress(CNT)

            CommandText = "S0601=" + dCellMultiplier(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0601"
            CorrectString = "G0601="
            temp = SendParameterNew()
            CNT = CNT + 1
            BWSendMode.ReportProgress(CNT)

            CommandText = "S0701=" + dCellAdder(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0701"
            CorrectString = "G0701="
            temp = SendParameterNew()
            CNT = CNT + 1
            BWSendMode.ReportProgress(CNT)

            CommandText = "S0801=" + dCellTempMultipliter(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0801"
            CorrectString = "G0801="
            temp = SendParameterNew()
            CNT = CNT + 1
            BWSendMode.ReportProgress(CNT)

            CommandText = "S0901=" + dCellTempAdder(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            GetCommandString = "G0901"
            CorrectString = "G0901="
            temp = SendParameterNew()
            CNT = CNT + 1
            BWSendMode.ReportProgress(CNT)
        End If

    End Sub

End Class
