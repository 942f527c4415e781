' Polls the connected instrument on a timer and shows the results on the form. A timer tick starts
' the background worker for two specific tab pages. Other routines copy fixed-position response
' strings and setpoint, relay and analog-output state into read-only summary labels.
' iMeterModelNumber decides how many channels, setpoints and outputs are shown and which text
' tables are used. Two parsers turn numeric text with unit letters into scaled doubles. Small
' helpers convert text to bytes and blank groups of controls.
Option Strict Off
Option Explicit On
Imports BitmapButton
Imports System
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports System.Timers
Imports System.Globalization

Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each timer tick. With no device detected it returns and leaves the timer running. If
    ''' the background worker is still busy, it sets a 1 second interval and returns, so the tick
    ''' simply retries later. Otherwise it stops the timer before doing anything else, and it never
    ''' sets Enabled back to True.
    ''' </summary>
    Private Sub SystemTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles SystemTimer.Elapsed
        If MyDeviceDetected = False Then
            Exit Sub
        End If
        ' This check is required because calling RunWorkerAsync on a BackgroundWorker that is
        ' already busy throws InvalidOperationException.
        If BWSendMode.IsBusy = True Then
            SystemTimer.Interval = 1000
            Exit Sub
        End If
        ' The timer is stopped before the tab test. On any tab other than 3 or 7, the timer ends
        ' up stopped and no request is started.
        SystemTimer.Enabled = False


        ' Only tab indices 3 and 7 poll. bLoadingAndSending is raised and the progress bar is
        ' shown before the worker starts on either tab.
        If TabC300.SelectedIndex = 3 OrElse TabC300.SelectedIndex = 7 Then
            bLoadingAndSending = True
            StatusBarPanel1.Text = "Get Transmitter Status"
            NewProgressBar.Visible = True
            If TabC300.SelectedIndex = 3 Then
                ' The new interval is only stored here, because Enabled is False at this point.
                ' Tab 3 uses 1000 ms and tab 7 uses 2000 ms. The progress range depends on the
                ' model: 39 steps for models 1, 2, 7, 8 and 15, and 25 for every other model.
                SystemTimer.Interval = 1000
                If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then
                    NewProgressBar.Maximum = 39
                Else
                    NewProgressBar.Maximum = 25

                End If

                NewProgressBar.Value = 0
                ' Both tabs store the same BWID value before starting the worker. The job the
                ' worker receives is therefore the same on either tab, and only the interval and
                ' progress range differ.
                BWID = 27
                BWSendMode.RunWorkerAsync()
                StatusBarPanel2.Text = " "
            End If
            If TabC300.SelectedIndex = 7 Then
                SystemTimer.Interval = 2000
                ' On tab 7, model 5 gets a 50-step progress range and every other model gets 26.
                If iMeterModelNumber = 5 Then
                    NewProgressBar.Maximum = 50
                Else
                    NewProgressBar.Maximum = 26

                End If
                NewProgressBar.Value = 0
                BWID = 27
                BWSendMode.RunWorkerAsync()

                StatusBarPanel2.Text = " "

            End If

        End If
    End Sub
    ''' <summary>
    ''' Sets DisMeasurementFlag and slices the last responses into per-channel labels. Model 5 uses
    ''' two responses: sCommandResponse feeds the first label row and sCommandResponse_For_Flow
    ''' feeds the second row, for all four channels plus four totals. Other models take only the
    ''' second row from sCommandResponse, plus the channel A total. In every case it ends by
    ''' refreshing the setpoint and analog summary.
    ''' </summary>
    Private Sub DisplapFlowMeasurements()
        DisMeasurementFlag = True


        If iMeterModelNumber = 5 Then
            'flow ch1 or ch3
            WriteString = sCommandResponse ' M1RTA,+0.0000
            ' A response is parsed only when its first character is "D"; otherwise the labels keep
            ' their previous text. Mid is 1-based. Each channel block is 14 characters apart:
            ' channel A shows characters 4-9 and 10-15, channel B starts at 18, C at 32 and D at
            ' 46. Mid returns an empty string when the start lies past the end, so a short
            ' response gives blank fields rather than an error.
            If Mid(WriteString, 1, 1) = "D" Then
                apmeasurement.Text = Mid(WriteString, 4, 6) + "     " + Mid(WriteString, 10, 6)
                bpmeasurement.Text = Mid(WriteString, 18, 6) + "     " + Mid(WriteString, 24, 6)
                cpmeasurement.Text = Mid(WriteString, 32, 6) + "     " + Mid(WriteString, 38, 6)
                dpmeasurement.Text = Mid(WriteString, 46, 6) + "     " + Mid(WriteString, 52, 6)
            End If

            WriteString = sCommandResponse_For_Flow ' M1RFA,+0.0000mgd
            If Mid(WriteString, 1, 1) = "D" Then
                ' This layout differs from the first. It takes a seven-character field starting at
                ' 3, then a six-character field starting at 10, again 14 characters per channel
                ' (3, 17, 31, 45). For example, channel B takes characters 17-23 and 24-29.
                asmeasurement.Text = Mid(WriteString, 3, 7) + "     " + Mid(WriteString, 10, 6)
                bsmeasurement.Text = Mid(WriteString, 17, 7) + "     " + Mid(WriteString, 24, 6)
                csmeasurement.Text = Mid(WriteString, 31, 7) + "     " + Mid(WriteString, 38, 6)
                dsmeasurement.Text = Mid(WriteString, 45, 7) + "     " + Mid(WriteString, 52, 6)
            End If

            ' The four totals are written on every model 5 call, whether or not either response
            ' started with "D".
            chatotal.Text = ch1TotalFlow + "     Gals"
            chbtotal.Text = ch2TotalFlow + "     Gals"
            chctotal.Text = ch3TotalFlow + "     Gals"
            chdtotal.Text = ch4TotalFlow + "     Gals"

        Else

            'flow ch1 or ch3
            WriteString = sCommandResponse ' M1RTA,+0.0000
            ' For models other than 5, sCommandResponse is sliced with the same offsets that model
            ' 5 applies to sCommandResponse_For_Flow. The channel A total is updated only inside
            ' the "D" check.
            If Mid(WriteString, 1, 1) = "D" Then
                asmeasurement.Text = Mid(WriteString, 3, 7) + "     " + Mid(WriteString, 10, 6)
                bsmeasurement.Text = Mid(WriteString, 17, 7) + "     " + Mid(WriteString, 24, 6)
                csmeasurement.Text = Mid(WriteString, 31, 7) + "     " + Mid(WriteString, 38, 6)
                dsmeasurement.Text = Mid(WriteString, 45, 7) + "     " + Mid(WriteString, 52, 6)

                chatotal.Text = ch1TotalFlow + "     Gals"
            End If

        End If


        'diaplay setpoint,analog,flow
        Call DisplayFlowMeterSPandAnalogOuput()
    End Sub

    ''' <summary>
    ''' Refreshes the summary labels for setpoints and analog outputs. DisplaySetpointSetup runs
    ''' first, and the signal labels are then read from the sp combo boxes' SelectedIndex. The same
    ''' order applies later with DisplayAnalogSetup and the a combos. Model 5 uses the F2SPSIGNAL
    ''' table and shows eight setpoints and four outputs. Other models use SPSIGNAL, show four
    ''' setpoints and two outputs, and get empty setpoint 5-8 labels.
    ''' </summary>
    Private Sub DisplayFlowMeterSPandAnalogOuput()


        'display flow meters setpoints
        Call DisplaySetpointSetup()

        'setpoint display
        'flow meter type
        If iMeterModelNumber = 5 Then
            ' Each signal label is the table entry at the matching combo's current SelectedIndex.
            ' Model 5 uses F2SPSIGNAL and other models use SPSIGNAL.
            fsp1sig.Text = F2SPSIGNAL(sp1sig.SelectedIndex)
            fsp2sig.Text = F2SPSIGNAL(sp2sig.SelectedIndex)
            fsp3sig.Text = F2SPSIGNAL(sp3sig.SelectedIndex)
            fsp4sig.Text = F2SPSIGNAL(sp4sig.SelectedIndex)




        Else
            fsp1sig.Text = SPSIGNAL(sp1sig.SelectedIndex)
            fsp2sig.Text = SPSIGNAL(sp2sig.SelectedIndex)
            fsp3sig.Text = SPSIGNAL(sp3sig.SelectedIndex)
            fsp4sig.Text = SPSIGNAL(sp4sig.SelectedIndex)

        End If

        ' Setpoints 1-4 take their type text from FSPTYPE. Setpoints 5-8 below use SPTYPE instead.
        fsp1type.Text = FSPTYPE(iSpType(0))
        fsp2type.Text = FSPTYPE(iSpType(1))
        fsp3type.Text = FSPTYPE(iSpType(2))
        fsp4type.Text = FSPTYPE(iSpType(3))

        fsp1status.Text = SPSTATUS(bSp1Status)
        fsp2status.Text = SPSTATUS(bSp2Status)
        fsp3status.Text = SPSTATUS(bSp3Status)
        fsp4status.Text = SPSTATUS(bSp4Status)


        ' iSpRelay holds a 1-based relay number, and 0 means no relay.
        fsp1relay.Text = SPRELAY(iSpRelay(0))
        fsp2relay.Text = SPRELAY(iSpRelay(1))
        fsp3relay.Text = SPRELAY(iSpRelay(2))
        fsp4relay.Text = SPRELAY(iSpRelay(3))
        ' Because relay numbers start at 1, bRelayStatus is read at index relay - 1. For example,
        ' iSpRelay(0) = 3 shows bRelayStatus(2). A value of 0 leaves the relay-state label empty
        ' instead of reading the array.
        If iSpRelay(0) <> 0 Then
            fsp1rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(0) - 1))
        Else
            fsp1rs.Text = ""
        End If

        If iSpRelay(1) <> 0 Then
            fsp2rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(1) - 1))
        Else
            fsp2rs.Text = ""
        End If

        If iSpRelay(2) <> 0 Then
            fsp3rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(2) - 1))
        Else
            fsp3rs.Text = ""
        End If

        If iSpRelay(3) <> 0 Then
            fsp4rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(3) - 1))
        Else
            fsp4rs.Text = ""
        End If

        ' Setpoints 5-8 are filled only for model 5. For other models, all twenty of their labels
        ' are emptied so no text from an earlier model 5 display stays visible.
        If (iMeterModelNumber = 5) Then
            fsp5sig.Text = F2SPSIGNAL(sp5sig.SelectedIndex)
            fsp6sig.Text = F2SPSIGNAL(sp6sig.SelectedIndex)
            fsp7sig.Text = F2SPSIGNAL(sp7sig.SelectedIndex)
            fsp8sig.Text = F2SPSIGNAL(sp8sig.SelectedIndex)

            ' The type text for setpoints 5-8 comes from SPTYPE, not the FSPTYPE table used for
            ' setpoints 1-4.
            fsp5type.Text = SPTYPE(iSpType(4))
            fsp6type.Text = SPTYPE(iSpType(5))
            fsp7type.Text = SPTYPE(iSpType(6))
            fsp8type.Text = SPTYPE(iSpType(7))

            fsp5status.Text = SPSTATUS(bSp5Status)
            fsp6status.Text = SPSTATUS(bSp6Status)
            fsp7status.Text = SPSTATUS(bSp7Status)
            fsp8status.Text = SPSTATUS(bSp8Status)

            fsp5relay.Text = SPRELAY(iSpRelay(4))
            fsp6relay.Text = SPRELAY(iSpRelay(5))
            fsp7relay.Text = SPRELAY(iSpRelay(6))
            fsp8relay.Text = SPRELAY(iSpRelay(7))

            If iSpRelay(4) <> 0 Then
                fsp5rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(4) - 1))
            Else
                fsp5rs.Text = ""
            End If

            If iSpRelay(5) <> 0 Then
                fsp6rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(5) - 1))
            Else
                fsp6rs.Text = ""
            End If

            If iSpRelay(6) <> 0 Then
                fsp7rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(6) - 1))
            Else
                fsp7rs.Text = ""
            End If

            If iSpRelay(7) <> 0 Then
                fsp8rs.Text = RELAYSTATUS(bRelayStatus(iSpRelay(7) - 1))
            Else
                fsp8rs.Text = ""
            End If
        Else
            fsp5sig.Text = ""
            fsp6sig.Text = ""
            fsp7sig.Text = ""
            fsp8sig.Text = ""

            fsp5type.Text = ""
            fsp6type.Text = ""
            fsp7type.Text = ""
            fsp8type.Text = ""

            fsp5status.Text = ""
            fsp6status.Text = ""
            fsp7status.Text = ""
            fsp8status.Text = ""

            fsp5relay.Text = ""
            fsp6relay.Text = ""
            fsp7relay.Text = ""
            fsp8relay.Text = ""


            fsp5rs.Text = ""
            fsp6rs.Text = ""
            fsp7rs.Text = ""
            fsp8rs.Text = ""
        End If

        'analog output display
        Call DisplayAnalogSetup()
        ' Outputs 1 and 2 are always shown. Their signal table is chosen by model in the same way
        ' as for the setpoints.
        If iMeterModelNumber = 5 Then
            fa1sig.Text = F2SPSIGNAL(a1sig.SelectedIndex)
            fa2sig.Text = F2SPSIGNAL(a2sig.SelectedIndex)
        Else
            fa1sig.Text = SPSIGNAL(a1sig.SelectedIndex)
            fa2sig.Text = SPSIGNAL(a2sig.SelectedIndex)

        End If


        ' The "f2" format rounds to two decimals, so 12.3456 is shown as "12.35  mA". It uses the
        ' current culture's decimal separator.
        fa1current.Text = dA1Current.ToString("f2") + "  mA"
        fa2current.Text = dA2Current.ToString("f2") + "  mA"

        ' Outputs 3 and 4 are filled only for model 5. Unlike setpoints 5-8, their labels are not
        ' emptied for other models and keep whatever text they had.
        If (iMeterModelNumber = 5) Then
            fa3sig.Text = F2SPSIGNAL(a3sig.SelectedIndex)
            fa4sig.Text = F2SPSIGNAL(a4sig.SelectedIndex)

            fa3current.Text = dA3Current.ToString("f2") + "  mA"
            fa4current.Text = dA4Current.ToString("f2") + "  mA"
        End If


    End Sub

    ''' <summary>
    ''' Parses a measurement such as "1.2345K" into a plain value. It resets badDataFlag, then tests
    ''' unit markers in a fixed order: K, M, u, m, PPB, PPM, PPK, then none. Only the first match
    ''' applies. Every branch parses just the first six characters and multiplies by that branch's
    ''' factor. Any parse failure returns 0 and sets badDataFlag, so callers can tell a failed parse
    ''' from a real zero.
    ''' </summary>
    Private Function Convermeasurements(ByVal tempstring As String) As Double
        badDataFlag = False
        Dim KiloFlag, MegaFlag, MicroFlag, MilliFlag, PPBFlag, PPMFlag, PPKFlag As Integer
        Dim tmpDouble As Double
        ' Check for kilo.
        KiloFlag = InStr(tempstring, "K")
        If KiloFlag <> 0 Then
            ' Cutting to six characters drops the suffix and also any extra digits. For example,
            ' "12.3456K" becomes "12.345", and the result is 12345.
            tempstring = Mid$(tempstring, 1, 6)
            Try

                ' The "en-US" culture with user overrides off always reads "." as the decimal
                ' point, whatever the machine's regional settings.
                tmpDouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * 1000.0
            Catch ex As Exception

                tmpDouble = 0
                badDataFlag = True
            End Try
            Convermeasurements = tmpDouble
        Else
            ' "PPM" is removed before looking for "M". Without this, a ppm reading such as
            ' "12.345PPM" would be scaled as mega instead of reaching the PPM branch further down.
            MegaFlag = InStr(Replace(tempstring, "PPM", ""), "M")
            If MegaFlag <> 0 Then
                tempstring = Mid$(tempstring, 1, 6)
                Try
                    tmpDouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * MEGA
                Catch ex As Exception

                    tmpDouble = 0
                    badDataFlag = True
                End Try
                Convermeasurements = tmpDouble
            Else
                MicroFlag = InStr(tempstring, "u")
                If MicroFlag <> 0 Then
                    tempstring = Mid$(tempstring, 1, 6)
                    Try
                        tmpDouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * MICRO
                    Catch ex As Exception

                        tmpDouble = 0
                        badDataFlag = True
                    End Try
                    Convermeasurements = tmpDouble
                Else
                    MilliFlag = InStr(tempstring, "m")
                    If MilliFlag <> 0 Then
                        tempstring = Mid$(tempstring, 1, 6)
                        Try
                            tmpDouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * 0.001
                        Catch ex As Exception

                            tmpDouble = 0
                            badDataFlag = True
                        End Try
                        Convermeasurements = tmpDouble
                    Else
                        ' "12.345PPB" passes the K, M, u and m tests and lands here, giving 12.345
                        ' × 0.001 = 0.012345. A PPK value is also multiplied by 0.001, and PPM is
                        ' left unscaled.
                        PPBFlag = InStr(tempstring, "PPB")
                        If PPBFlag <> 0 Then
                            tempstring = Mid$(tempstring, 1, 6)
                            Try
                                tmpDouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * 0.001
                            Catch ex As Exception

                                tmpDouble = 0
                                badDataFlag = True
                            End Try
                            Convermeasurements = tmpDouble
                        Else
                            PPMFlag = InStr(tempstring, "PPM")
                            If PPMFlag <> 0 Then
                                tempstring = Mid$(tempstring, 1, 6)
                                Try
                                    tmpDouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False))
                                Catch ex As Exception

                                    tmpDouble = 0
                                    badDataFlag = True
                                End Try
                                Convermeasurements = tmpDouble
                            Else
                                PPKFlag = InStr(tempstring, "PPK")
                                If PPKFlag <> 0 Then
                                    tempstring = Mid$(tempstring, 1, 6)
                                    Try
                                        tmpDouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False)) * 0.001
                                    Catch ex As Exception

                                        tmpDouble = 0
                                        badDataFlag = True
                                    End Try
                                    Convermeasurements = tmpDouble
                                Else
                                    ' With no known marker, the first six characters are parsed as
                                    ' they are, so "7.5000" gives 7.5.
                                    tempstring = Mid$(tempstring, 1, 6)
                                    Try
                                        tmpDouble = Convert.ToDouble(tempstring, New CultureInfo("en-US", False))
                                    Catch ex As Exception

                                        tmpDouble = 0
                                        badDataFlag = True
                                    End Try
                                    Convermeasurements = tmpDouble
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Parses text with a six-character prefix before the number. The number starts at character 7
    ''' and runs up to the character before the first marker found. Markers are checked in this
    ''' order: K, M, u, m, n, then k, Z, z, t. The first five scale the value; the last four are
    ''' only stripped. Parse failures return 0, and unlike Convermeasurements this function does not
    ''' touch badDataFlag.
    ''' </summary>
    Private Function ConvertStringToDouble(ByVal tempstring As String) As Double

        Dim KiloFlag, MegaFlag, MicroFlag, MilliFlag, NANOFlag, PPMFlag, UpperZFlag, LowerZFlag, TFlag As Integer
        Dim tmpDouble As Double
        Dim tmpString As String
        ' Check for kilo.
        KiloFlag = InStr(tempstring, "K")
        If KiloFlag <> 0 Then
            ' The length is the marker position minus 7. For example, six prefix characters
            ' followed by "+1.234m" put m at position 13. Mid(s, 7, 6) gives "+1.234", and the
            ' milli branch returns 0.001234.
            tmpString = Mid$(tempstring, 7, KiloFlag - 7)
            Try
                tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False)) * 1000
            Catch ex As Exception

                tmpDouble = 0
            End Try
            ConvertStringToDouble = tmpDouble
        Else
            MegaFlag = InStr(tempstring, "M")
            If MegaFlag <> 0 Then
                tmpString = Mid$(tempstring, 7, MegaFlag - 7)
                Try
                    tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False)) * MEGA
                Catch ex As Exception

                    tmpDouble = 0
                End Try
                ConvertStringToDouble = tmpDouble
            Else
                MicroFlag = InStr(tempstring, "u")
                If MicroFlag <> 0 Then
                    tmpString = Mid$(tempstring, 7, MicroFlag - 7)
                    Try
                        tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False)) * MICRO
                    Catch ex As Exception

                        tmpDouble = 0
                    End Try
                    ConvertStringToDouble = tmpDouble
                Else
                    MilliFlag = InStr(tempstring, "m")
                    If MilliFlag <> 0 Then
                        tmpString = Mid$(tempstring, 7, MilliFlag - 7)
                        Try
                            tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False)) * 0.001
                        Catch ex As Exception

                            tmpDouble = 0
                        End Try
                        ConvertStringToDouble = tmpDouble
                    Else

                        NANOFlag = InStr(tempstring, "n")
                        If NANOFlag <> 0 Then
                            tmpString = Mid$(tempstring, 7, NANOFlag - 7)
                            Try
                                tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False)) * NANO
                            Catch ex As Exception

                                tmpDouble = 0
                            End Try
                            ConvertStringToDouble = tmpDouble

                        Else

                            ' Despite the variable's name, this branch matches a lowercase "k" and
                            ' returns the number without any scaling.
                            PPMFlag = InStr(tempstring, "k")
                            If PPMFlag <> 0 Then
                                tmpString = Mid$(tempstring, 7, PPMFlag - 7)
                                Try
                                    tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False))
                                Catch ex As Exception

                                    tmpDouble = 0
                                End Try
                                ConvertStringToDouble = tmpDouble
                            Else

                                ' The Z, z and t branches only strip the marker. The number is
                                ' returned unscaled, as with lowercase k.
                                UpperZFlag = InStr(tempstring, "Z")
                                If UpperZFlag <> 0 Then
                                    tmpString = Mid$(tempstring, 7, UpperZFlag - 7)
                                    Try
                                        tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False))
                                    Catch ex As Exception

                                        tmpDouble = 0
                                    End Try
                                    ConvertStringToDouble = tmpDouble
                                Else

                                    LowerZFlag = InStr(tempstring, "z")
                                    If LowerZFlag <> 0 Then
                                        tmpString = Mid$(tempstring, 7, LowerZFlag - 7)
                                        Try
                                            tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False))
                                        Catch ex As Exception

                                            tmpDouble = 0
                                        End Try
                                        ConvertStringToDouble = tmpDouble
                                    Else

                                        TFlag = InStr(tempstring, "t")
                                        If TFlag <> 0 Then
                                            tmpString = Mid$(tempstring, 7, TFlag - 7)
                                            Try
                                                tmpDouble = Convert.ToDouble(tmpString, New CultureInfo("en-US", False))
                                            Catch ex As Exception

                                                tmpDouble = 0
                                            End Try
                                            ConvertStringToDouble = tmpDouble
                                        Else

                                            ' With no marker, the function takes Length - 7
                                            ' characters from position 7, which always omits the
                                            ' final character. A 13-character string yields
                                            ' characters 7-12.
                                            Dim tempStr As String = Mid$(tempstring, 7, tempstring.Length - 7)
                                            Try
                                                tmpDouble = Convert.ToDouble(tempStr, New CultureInfo("en-US", False))
                                            Catch ex As Exception

                                                tmpDouble = 0
                                            End Try
                                            ConvertStringToDouble = tmpDouble
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Converts decimal text to a Byte and returns 0 when conversion fails. Out-of-range text such
    ''' as "256" raises OverflowException, and text such as "1A" is rejected, so both give 0. A
    ''' returned 0 cannot be told apart from an input of "0".
    ''' </summary>
    Private Function ConvertStringToByte(ByVal tempstring As String) As Byte

        Dim tempByte As Byte

        Try

            tempByte = Convert.ToByte(tempstring)

        Catch ex As Exception

            tempByte = 0

        End Try


        Return tempByte


    End Function

    ''' <summary>
    ''' Same as above but reads the text in base 16, so "FF" gives 255 and "1A" gives 26. Invalid or
    ''' out-of-range hex also returns 0.
    ''' </summary>
    Private Function ConvertHexStringToByte(ByVal tempstring As String) As Byte

        Dim tempByte As Byte

        Try

            tempByte = Convert.ToByte(tempstring, 16)

        Catch ex As Exception

            tempByte = 0

        End Try


        Return tempByte


    End Function
    ' Clears all the data out of the controls.
    Private Sub ClearChannelControl()

        ' For the sensor-type and temperature-source combos, Text is cleared first and then
        ' SelectedIndex is set to -1, so both the typed text and the list selection end up empty.
        ' The status bar and the part, serial and version fields are blanked as well.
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
    ''' Blanks the pH setup fields for channels A and B. Here each combo has its selection reset
    ''' first and then its Text cleared, the reverse of the order used in ClearChannelControl.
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

    Private Sub ClearMeasurementControl()
        ' Clears all the data out of the controls.
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        ' Only the channel combos have both Text and selection cleared. The mode, range,
        ' compensation, averaging and resolution combos only have their selection reset to -1, and
        ' the linear fields are text boxes that are blanked.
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

    Private Sub ClearAnalogControl()
        ' Clears all the data out of the controls.
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        ' Outputs 1 and 2 have only their combo selections reset, while their fixed, min, max and
        ' mid text fields are blanked.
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
        ' Clears all the data out of the controls.
        StatusBarPanel1.Text = ""
        StatusBarPanel2.Text = ""
        ' Unlike ClearAnalogControl, each combo for outputs 3 and 4 has both its selection and its
        ' Text cleared before the text fields are blanked.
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


End Class
