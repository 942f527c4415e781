' Validates the relay and display setup screens, sends their values to the connected meter, and
' reads the display setup back from it. CheckRelaySetupData and CheckDisplaySetupData run on the
' UI thread. They replace blank or unparsable control input with defaults, write the normalized
' text back into the controls, and copy the values into shared form arrays and fields. The BW
' methods report progress through the BWSendMode background worker and work only from those shared
' arrays and fields. They issue one set or get command per parameter and report a running step
' count after each one. A check method must therefore fill the shared state before its matching
' send method runs.
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every relay control into the iRDelay, iRHyster/iRHysterDecimal, iRelayHold and
    ''' iRNormal arrays that BWSendRelaySetupData later sends. It writes the normalized value back
    ''' into each textbox, so the user sees exactly what will be sent. Relays 1 to 4 are always
    ''' processed; relays 5 and 6 only for the model numbers tested further down.
    ''' </summary>
    Private Sub CheckRelaySetupData()

        'The "delay" textboxes are of the format ##.#, but need to be "converted" into an integer with 0.1 second resolution
        'The "Hysteresis" textboxes are of the format ##, and are integers.
        'Check for no data entered into the relay setup textboxes.  If no data, set the textbox to "0"
        If r1delay.Text = "" Then r1delay.Text = "0"
        Try
            ' Convert.ToInt16 accepts only whole numbers in the Int16 range. "12" gives 12, but
            ' "12.5", "abc" or "40000" throw and fall to the Catch, which stores 0.
            iRDelay(0) = Convert.ToInt16(r1delay.Text)
        Catch ex As Exception
            iRDelay(0) = 0
        End Try

        ' The "d3" format zero-pads to three digits, so 12 is shown as "012" and a rejected entry
        ' as "000". A negative entry such as "-5" is kept and shown as "-005".
        r1delay.Text = iRDelay(0).ToString("d3")

        If r2delay.Text = "" Then r2delay.Text = "0"
        Try
            iRDelay(1) = Convert.ToInt16(r2delay.Text)
        Catch ex As Exception
            iRDelay(1) = 0
        End Try

        r2delay.Text = iRDelay(1).ToString("d3")

        If r3delay.Text = "" Then r3delay.Text = "0"
        Try
            iRDelay(2) = Convert.ToInt16(r3delay.Text)
        Catch ex As Exception
            iRDelay(2) = 0
        End Try

        r3delay.Text = iRDelay(2).ToString("d3")

        If r4delay.Text = "" Then r4delay.Text = "0"
        Try
            iRDelay(3) = Convert.ToInt16(r4delay.Text)
        Catch ex As Exception
            iRDelay(3) = 0
        End Try

        r4delay.Text = iRDelay(3).ToString("d3")

        If r1h.Text = "" Then r1h.Text = "0"

        ' iRHysterFlag chooses per relay between a whole-number hysteresis in iRHyster and a
        ' fractional one in iRHysterDecimal. Only the array matching the flag is updated. The send
        ' method reads the flag again to pick the same array.
        If iRHysterFlag(0) = 0 Then
            Try
                iRHyster(0) = Convert.ToInt16(r1h.Text)
            Catch ex As Exception
                iRHyster(0) = 0
            End Try

            r1h.Text = iRHyster(0).ToString("d2")
        Else
            Try
                iRHysterDecimal(0) = Convert.ToDouble(r1h.Text)
            Catch ex As Exception
                iRHysterDecimal(0) = 0
            End Try

            ' The "f2" format shows two decimals, so an entry of 1.5 is displayed as "1.50". The
            ' stored double keeps full precision.
            r1h.Text = iRHysterDecimal(0).ToString("f2")
        End If

        If r2h.Text = "" Then r2h.Text = "0"

        If iRHysterFlag(1) = 0 Then
            Try
                iRHyster(1) = Convert.ToInt16(r2h.Text)
            Catch ex As Exception
                iRHyster(1) = 0
            End Try

            r2h.Text = iRHyster(1).ToString("d2")
        Else
            Try
                iRHysterDecimal(1) = Convert.ToDouble(r2h.Text)
            Catch ex As Exception
                iRHysterDecimal(1) = 0
            End Try

            r2h.Text = iRHysterDecimal(1).ToString("f2")
        End If

        If r3h.Text = "" Then r3h.Text = "0"

        If iRHysterFlag(2) = 0 Then
            Try
                iRHyster(2) = Convert.ToInt16(r3h.Text)
            Catch ex As Exception
                iRHyster(2) = 0
            End Try

            r3h.Text = iRHyster(2).ToString("d2")
        Else
            Try
                iRHysterDecimal(2) = Convert.ToDouble(r3h.Text)
            Catch ex As Exception
                iRHysterDecimal(2) = 0
            End Try

            r3h.Text = iRHysterDecimal(2).ToString("f2")
        End If

        If r4h.Text = "" Then r4h.Text = "0"

        If iRHysterFlag(3) = 0 Then
            Try
                iRHyster(3) = Convert.ToInt16(r4h.Text)
            Catch ex As Exception
                iRHyster(3) = 0
            End Try

            r4h.Text = iRHyster(3).ToString("d2")
        Else
            Try
                iRHysterDecimal(3) = Convert.ToDouble(r4h.Text)
            Catch ex As Exception
                iRHysterDecimal(3) = 0
            End Try

            r4h.Text = iRHysterDecimal(3).ToString("f2")
        End If

        'for any relay hold comboboxes, set the default to the first choice.
        If r1hold.SelectedIndex < 0 Then r1hold.SelectedIndex = 0
        ' The stored value is the combobox index, not its text. An unselected box (index -1) is
        ' first forced to index 0, so the array never holds -1.
        iRelayHold(0) = r1hold.SelectedIndex
        If r2hold.SelectedIndex < 0 Then r2hold.SelectedIndex = 0
        iRelayHold(1) = r2hold.SelectedIndex
        If r3hold.SelectedIndex < 0 Then r3hold.SelectedIndex = 0
        iRelayHold(2) = r3hold.SelectedIndex
        If r4hold.SelectedIndex < 0 Then r4hold.SelectedIndex = 0
        iRelayHold(3) = r4hold.SelectedIndex

        'for any relay closed/open comboboxes, set the default to the first choice
        If r1state.SelectedIndex < 0 Then r1state.SelectedIndex = 0
        iRNormal(0) = r1state.SelectedIndex
        If r2state.SelectedIndex < 0 Then r2state.SelectedIndex = 0
        iRNormal(1) = r2state.SelectedIndex
        If r3state.SelectedIndex < 0 Then r3state.SelectedIndex = 0
        iRNormal(2) = r3state.SelectedIndex
        If r4state.SelectedIndex < 0 Then r4state.SelectedIndex = 0
        iRNormal(3) = r4state.SelectedIndex

        'S1704    1704 - Relay 5 - delay ON (01 - xx.x sec)
        'S1705    1705 - Relay 6 - delay ON (01 - xx.x sec)
        'S1804    1804 - Relay 5 - Hysteresis
        'S1805    1805 - Relay 6 – Hysteresis

        'S1904    1904 - Relay 5 – Normal
        'S1905    1905 - Relay 6 – Normal
        'S7204    7204 - Relay 5 - Hold
        'S7205    7205 - Relay 6 - Hold
        'If based on a 3 relay meter

        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then

            'for any relay delay textboxes, must error check at this point
            If r5delay.Text = "" Then r5delay.Text = "0"
            ' The relay 5 and 6 controls are read only for the listed model numbers. For any other
            ' model, entries 4 and 5 of the relay arrays keep whatever they already held, and the
            ' send method skips them under the same test.
            Try
                iRDelay(4) = Convert.ToInt16(r5delay.Text)
            Catch ex As Exception
                iRDelay(4) = 0
            End Try
            r5delay.Text = iRDelay(4).ToString("d3")

            If r6delay.Text = "" Then r6delay.Text = "0"
            Try
                iRDelay(5) = Convert.ToInt16(r6delay.Text)
            Catch ex As Exception
                iRDelay(5) = 0
            End Try
            r6delay.Text = iRDelay(5).ToString("d3")


            'for any relay hysteresis textboxes, must error check at this point
            If r5h.Text = "" Then r5h.Text = "0"

            If iRHysterFlag(4) = 0 Then
                Try
                    iRHyster(4) = Convert.ToInt16(r5h.Text)
                Catch ex As Exception
                    iRHyster(4) = 0
                End Try
                r5h.Text = iRHyster(4).ToString("d2")
            Else
                Try
                    iRHysterDecimal(4) = Convert.ToDouble(r5h.Text)
                Catch ex As Exception
                    iRHysterDecimal(4) = 0
                End Try
                r5h.Text = iRHysterDecimal(4).ToString("f2")
            End If


            If r6h.Text = "" Then r6h.Text = "0"

            If iRHysterFlag(5) = 0 Then
                Try
                    iRHyster(5) = Convert.ToInt16(r6h.Text)
                Catch ex As Exception
                    iRHyster(5) = 0
                End Try
                r6h.Text = iRHyster(5).ToString("d2")
            Else
                Try
                    iRHysterDecimal(5) = Convert.ToDouble(r6h.Text)
                Catch ex As Exception
                    iRHysterDecimal(5) = 0
                End Try
                r6h.Text = iRHysterDecimal(5).ToString("f2")
            End If


            'for any relay hold comboboxes, set the default to the first choice.
            If r5hold.SelectedIndex < 0 Then r5hold.SelectedIndex = 0
            iRelayHold(4) = r5hold.SelectedIndex
            If r6hold.SelectedIndex < 0 Then r6hold.SelectedIndex = 0
            iRelayHold(5) = r6hold.SelectedIndex

            'for any relay closed/open comboboxes, set the default to the first choice
            If r5state.SelectedIndex < 0 Then r5state.SelectedIndex = 0
            iRNormal(4) = r5state.SelectedIndex
            If r6state.SelectedIndex < 0 Then r6state.SelectedIndex = 0
            iRNormal(5) = r6state.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Runs through the BWSendMode worker and sends each relay parameter as its own command, in a
    ''' fixed order: delays (17xx), hysteresis (18xx), normal state (19xx), then hold (72xx). Each
    ''' step sets CommandText, GetCommandString and CorrectString before calling SendParameterNew,
    ''' because these shared fields carry the request.
    ''' </summary>
    Private Sub BWSendRelaySetupData()
        Dim nStepNumber As Byte = 0
        ' Example: a delay of 12 is sent as "S1700=012", using the same three-digit padding that
        ' CheckRelaySetupData displays.
        CommandText = "S1700=" & iRDelay(0).ToString("D3")
        GetCommandString = "G1700"
        CorrectString = "G1700="
        ' The returned status is stored, but nothing in this method branches on it, so every
        ' command is attempted even after a failed one.
        Dim status As Byte = SendParameterNew()
        nStepNumber += 1
        ' nStepNumber counts completed commands. It ends at 16 for four relays, or 24 when the
        ' relay 5 and 6 block runs. A progress bar driven by these reports needs a Maximum that
        ' matches the count.
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S1701=" & iRDelay(1).ToString("D3")
        GetCommandString = "G1701"
        CorrectString = "G1701="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S1702=" & iRDelay(2).ToString("D3")
        GetCommandString = "G1702"
        CorrectString = "G1702="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S1703=" & iRDelay(3).ToString("D3")
        GetCommandString = "G1703"
        CorrectString = "G1703="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        If iRHysterFlag(0) = 0 Then
            ' For whole-number hysteresis the value is padded to two digits, so 7 is sent as
            ' "S1800=07".
            CommandText = "S1800=" & iRHyster(0).ToString("D2")
        Else
            ' For decimal hysteresis, "f4" with a fixed en-US culture always uses a period and
            ' four decimals, so 1.5 is sent as "S1800=1.5000" whatever the PC's regional settings.
            CommandText = "S1800=" & iRHysterDecimal(0).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        End If
        GetCommandString = "G1800"
        CorrectString = "G1800="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        If iRHysterFlag(1) = 0 Then
            CommandText = "S1801=" & iRHyster(1).ToString("D2")
        Else
            CommandText = "S1801=" & iRHysterDecimal(1).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        End If
        GetCommandString = "G1801"
        CorrectString = "G1801="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        If iRHysterFlag(2) = 0 Then
            CommandText = "S1802=" & iRHyster(2).ToString("D2")
        Else
            CommandText = "S1802=" & iRHysterDecimal(2).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        End If
        GetCommandString = "G1802"
        CorrectString = "G1802="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        If iRHysterFlag(3) = 0 Then
            CommandText = "S1803=" & iRHyster(3).ToString("D2")
        Else
            CommandText = "S1803=" & iRHysterDecimal(3).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
        End If
        GetCommandString = "G1803"
        CorrectString = "G1803="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        ' The normal state is sent as the bare combobox index stored by CheckRelaySetupData, with
        ' no padding, for example "S1900=1".
        CommandText = "S1900=" & iRNormal(0).ToString()
        GetCommandString = "G1900"
        CorrectString = "G1900="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S1901=" & iRNormal(1).ToString()
        GetCommandString = "G1901"
        CorrectString = "G1901="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S1902=" & iRNormal(2).ToString()
        GetCommandString = "G1902"
        CorrectString = "G1902="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S1903=" & iRNormal(3).ToString()
        GetCommandString = "G1903"
        CorrectString = "G1903="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        ' The hold setting is likewise sent as the raw combobox index.
        CommandText = "S7200=" & iRelayHold(0).ToString()
        GetCommandString = "G7200"
        CorrectString = "G7200="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S7201=" & iRelayHold(1).ToString()
        GetCommandString = "G7201"
        CorrectString = "G7201="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S7202=" & iRelayHold(2).ToString()
        GetCommandString = "G7202"
        CorrectString = "G7202="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S7203=" & iRelayHold(3).ToString()
        GetCommandString = "G7203"
        CorrectString = "G7203="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        'S1704    1704 - Relay 5 - delay ON (01 - xx.x sec)
        'S1705    1705 - Relay 6 - delay ON (01 - xx.x sec)
        'S1804    1804 - Relay 5 - Hysteresis
        'S1805    1805 - Relay 6 – Hysteresis
        'S1904    1904 - Relay 5 – Normal
        'S1905    1905 - Relay 6 – Normal
        'S7204    7204 - Relay 5 - Hold
        'S7205    7205 - Relay 6 - Hold
        'If based on a 3 relay meter
        If iMeterModelNumber = 1 OrElse iMeterModelNumber = 2 OrElse iMeterModelNumber = 7 OrElse iMeterModelNumber = 8 OrElse iMeterModelNumber = 15 Then

            ' The same model-number test as in CheckRelaySetupData guards this block, so relays 5
            ' and 6 are only sent when their values were read. This adds eight more steps to the
            ' count.
            CommandText = "S1704=" & iRDelay(4).ToString("D3")
            GetCommandString = "G1704"
            CorrectString = "G1704="
            status = SendParameterNew()
            nStepNumber += 1
            BWSendMode.ReportProgress(nStepNumber)

            CommandText = "S1705=" & iRDelay(5).ToString("D3")
            GetCommandString = "G1705"
            CorrectString = "G1705="
            status = SendParameterNew()
            nStepNumber += 1
            BWSendMode.ReportProgress(nStepNumber)

            If iRHysterFlag(4) = 0 Then
                CommandText = "S1804=" & iRHyster(4).ToString("D2")
            Else
                CommandText = "S1804=" & iRHysterDecimal(4).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            End If
            GetCommandString = "G1804"
            CorrectString = "G1804="
            status = SendParameterNew()
            nStepNumber += 1
            BWSendMode.ReportProgress(nStepNumber)

            If iRHysterFlag(5) = 0 Then
                CommandText = "S1805=" & iRHyster(5).ToString("D2")
            Else
                CommandText = "S1805=" & iRHysterDecimal(5).ToString("f4", New System.Globalization.CultureInfo("en-US", False))
            End If
            GetCommandString = "G1805"
            CorrectString = "G1805="
            status = SendParameterNew()
            nStepNumber += 1
            BWSendMode.ReportProgress(nStepNumber)

            CommandText = "S1904=" & iRNormal(4).ToString()
            GetCommandString = "G1904"
            CorrectString = "G1904="
            status = SendParameterNew()
            nStepNumber += 1
            BWSendMode.ReportProgress(nStepNumber)

            CommandText = "S1905=" & iRNormal(5).ToString()
            GetCommandString = "G1905"
            CorrectString = "G1905="
            status = SendParameterNew()
            nStepNumber += 1
            BWSendMode.ReportProgress(nStepNumber)


            CommandText = "S7204=" & iRelayHold(4).ToString()
            GetCommandString = "G7204"
            CorrectString = "G7204="
            status = SendParameterNew()
            nStepNumber += 1
            BWSendMode.ReportProgress(nStepNumber)

            CommandText = "S7205=" & iRelayHold(5).ToString()
            GetCommandString = "G7205"
            CorrectString = "G7205="
            status = SendParameterNew()
            nStepNumber += 1
            BWSendMode.ReportProgress(nStepNumber)
        End If

    End Sub


    ''' <summary>
    ''' Reads the display setup from the meter with one get command per parameter and stores each
    ''' result in the same fields that CheckDisplaySetupData fills. A failed get (nonzero status) or
    ''' an unparsable or out-of-range reply leaves that field at 0, or at nine spaces for the names.
    ''' </summary>
    Private Sub BWLoadDisplaySetup()

        Dim nStepNumber As Byte = 0
        CommandText = "G4F00"
        ' GetParameterNew sends CommandText; on a status of 0 the reply text read below is taken
        ' from sLastString.
        Dim status As Byte = GetParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        If status = 0 Then
            Try
                ' Mid is 1-based. For a reply such as "G4F00=2", the six-character echo "G4F00="
                ' fills positions 1 to 6, so position 7 holds the value digit. A reply too short
                ' to reach position 7 yields "", and Convert.ToByte then throws, giving 0.
                iDisplayOnMeasurement(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                ' Accepted values are 0 to 3, matching the four line-signal choices whose indices
                ' CheckDisplaySetupData stores. Anything else is forced to 0 through the thrown
                ' exception.
                If iDisplayOnMeasurement(0) < 0 Or iDisplayOnMeasurement(0) > 3 Then Throw New Exception()
            Catch ex As Exception
                iDisplayOnMeasurement(0) = 0
            End Try
        Else
            iDisplayOnMeasurement(0) = 0
        End If

        CommandText = "G4F01"
        status = GetParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        If status = 0 Then
            Try
                iDisplayOnMeasurement(1) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iDisplayOnMeasurement(1) < 0 Or iDisplayOnMeasurement(1) > 3 Then Throw New Exception()
            Catch ex As Exception
                iDisplayOnMeasurement(1) = 0
            End Try
        Else
            iDisplayOnMeasurement(1) = 0
        End If

        CommandText = "G4F02"
        status = GetParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        If status = 0 Then
            Try
                iDisplayOnMeasurement(2) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iDisplayOnMeasurement(1) < 0 Or iDisplayOnMeasurement(2) > 3 Then Throw New Exception()
            Catch ex As Exception
                iDisplayOnMeasurement(2) = 0
            End Try
        Else
            iDisplayOnMeasurement(2) = 0
        End If

        CommandText = "G4F03"
        status = GetParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        If status = 0 Then
            Try
                iDisplayOnMeasurement(3) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iDisplayOnMeasurement(3) < 0 Or iDisplayOnMeasurement(3) > 3 Then Throw New Exception()
            Catch ex As Exception
                iDisplayOnMeasurement(3) = 0
            End Try
        Else
            iDisplayOnMeasurement(3) = 0
        End If

        CommandText = "G5200"
        status = GetParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        If status = 0 Then
            ' Names take up to nine characters after the six-character echo, the same width
            ' CheckDisplaySetupData pads names to before sending.
            sName = Mid(sLastString, 7, 9)
        Else
            sName = "         "
        End If

        CommandText = "G5201"
        status = GetParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        If status = 0 Then
            sName_1 = Mid(sLastString, 7, 9)
        Else
            sName_1 = "         "
        End If

        CommandText = "G5100"
        status = GetParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        If status = 0 Then
            Try
                ' The backlight value must be 0 to 2; any other digit falls back to 0.
                iBackLihgt = Convert.ToByte(Mid(sLastString, 7, 1))
                If iBackLihgt < 0 Or iBackLihgt > 2 Then Throw New Exception()
            Catch ex As Exception
                iBackLihgt = 0
            End Try
        Else
            iBackLihgt = 0
        End If

        CommandText = "G5000"
        status = GetParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        If status = 0 Then
            Try
                ' The error display setting must be 0 or 1; any other digit falls back to 0.
                iErrorDisplay = Convert.ToByte(Mid(sLastString, 7, 1))
                If iErrorDisplay < 0 Or iErrorDisplay > 1 Then Throw New Exception()
            Catch ex As Exception
                iErrorDisplay = 0
            End Try
        Else
            iErrorDisplay = 0
        End If

    End Sub


    ''' <summary>
    ''' Starts the send of the display setup. The controls are validated here on the UI thread
    ''' before the worker starts, because the worker reads only the shared fields.
    ''' </summary>
    Private Sub dispsend_Click(sender As System.Object, e As System.EventArgs) Handles dispsend.Click
        ' bLoadingAndSending blocks a second start while a transfer is running; calling
        ' RunWorkerAsync on a busy BackgroundWorker would throw. Nothing starts when no device is
        ' detected.
        If Not MyDeviceDetected OrElse bLoadingAndSending Then Exit Sub
        bLoadingAndSending = True
        Me.dispsend.BackColor = Color.FromArgb(192, 255, 192)
        ' Update repaints the form at once, so the green button colour shows before the work
        ' begins.
        Me.Update()
        CheckDisplaySetupData()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        ' Eight matches the eight commands in BWSendDisplaySetupData and the eight gets in
        ' BWLoadDisplaySetup, each reporting one step.
        NewProgressBar.Maximum = 8
        ' BWID is set before RunWorkerAsync, because BWSendMode is shared by several operations
        ' and the value must be in place when the worker starts. This button uses 12 and the get
        ' button uses 13.
        BWID = 12
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Send Display Setup"
    End Sub

    ''' <summary>
    ''' Starts reading the display setup from the meter through the same worker, after the same
    ''' device and busy checks as the send button.
    ''' </summary>
    Private Sub dispget_Click(sender As System.Object, e As System.EventArgs) Handles dispget.Click
        If Not MyDeviceDetected OrElse bLoadingAndSending Then Exit Sub
        dispget.BackColor = Color.FromArgb(192, 255, 192)
        bLoadingAndSending = True
        ' The display controls are cleared before the load starts.
        ClearDisplayControl()
        NewProgressBar.Visible = True
        NewProgressBar.Value = 0
        NewProgressBar.Maximum = 8
        BWID = 13
        BWSendMode.RunWorkerAsync()
        StatusBarPanel1.Text = "Get Display Setup"
    End Sub

    ''' <summary>
    ''' Copies the display controls into iDisplayOnMeasurement, sName, sName_1, iBackLihgt and
    ''' iErrorDisplay for BWSendDisplaySetupData, filling defaults into any unset control.
    ''' </summary>
    Private Sub CheckDisplaySetupData()
        If line1sig.SelectedIndex < 0 Then line1sig.SelectedIndex = 0
        iDisplayOnMeasurement(0) = line1sig.SelectedIndex
        ' Each unset line defaults to a different index (0, 1, 2, 3), so by default the four lines
        ' show four different signals rather than all showing the first one.
        If line2sig.SelectedIndex < 0 Then line2sig.SelectedIndex = 1
        iDisplayOnMeasurement(1) = line2sig.SelectedIndex
        If line3sig.SelectedIndex < 0 Then line3sig.SelectedIndex = 2
        iDisplayOnMeasurement(2) = line3sig.SelectedIndex
        If line4sig.SelectedIndex < 0 Then line4sig.SelectedIndex = 3
        iDisplayOnMeasurement(3) = line4sig.SelectedIndex
        If name1.Text = "" Then name1.Text = "         "
        sName = name1.Text.ToUpper
        ' Names are upper-cased and padded to nine characters. For example, "ab" becomes "AB
        ' ". PadRight does not shorten, so longer text is sent as typed.
        sName = sName.PadRight(9)
        If name2.Text = "" Then name2.Text = "         "
        sName_1 = name2.Text.ToUpper
        sName_1 = sName_1.PadRight(9)
        If backlight.SelectedIndex < 0 Then backlight.SelectedIndex = 0
        iBackLihgt = backlight.SelectedIndex
        If errordisplay.SelectedIndex < 0 Then errordisplay.SelectedIndex = 0
        iErrorDisplay = errordisplay.SelectedIndex
    End Sub

    ''' <summary>
    ''' Runs through the BWSendMode worker and sends the eight display parameters in order: the four
    ''' line selections, the two names, the backlight and the error display. Each reports one step,
    ''' matching the progress bar Maximum of 8.
    ''' </summary>
    Private Sub BWSendDisplaySetupData()
        Dim nStepNumber As Byte = 0

        CommandText = "S4F00=" + iDisplayOnMeasurement(0).ToString()
        GetCommandString = "G4F00"
        CorrectString = "G4F00="
        Dim status As Byte = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S4F01=" + iDisplayOnMeasurement(1).ToString()
        GetCommandString = "G4F01"
        CorrectString = "G4F01="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S4F02=" + iDisplayOnMeasurement(2).ToString()
        GetCommandString = "G4F02"
        CorrectString = "G4F02="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S4F03=" + iDisplayOnMeasurement(3).ToString()
        GetCommandString = "G4F03"
        CorrectString = "G4F03="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        ' Name commands are given "OK" as CorrectString instead of the "G5200=" echo used by the
        ' numeric settings, so SendParameterNew receives a different expected string for these two
        ' commands.
        CommandText = "S5200=" & sName
        GetCommandString = "G5200"
        CorrectString = "OK"
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        ' Each name write is followed by a 200 ms pause before the next command is sent.
        Thread.Sleep(200)

        CommandText = "S5201=" & sName_1
        GetCommandString = "G5201"
        CorrectString = "OK"
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)
        Thread.Sleep(200)

        CommandText = "S5100=" + iBackLihgt.ToString()
        GetCommandString = "G5100"
        CorrectString = "G5100="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

        CommandText = "S5000=" + iErrorDisplay.ToString()
        GetCommandString = "G5000"
        CorrectString = "G5000="
        status = SendParameterNew()
        nStepNumber += 1
        BWSendMode.ReportProgress(nStepNumber)

    End Sub

End Class
